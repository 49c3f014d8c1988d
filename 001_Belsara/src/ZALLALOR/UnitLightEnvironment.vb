' Lets the user enter the rooms and openings of one dwelling plan type, computes opening ratios
' per direction and overall with reduction values, and registers the result as a numbered group of
' units. SetData loads the active group from DocumentUnitLightEnvironment into the main sheet and
' the result sheet. Sheet events then rerun RefreshOpeningArea and RefreshResult, and StorePage
' writes both sheets back into the destination group. The flags _pageInitializing, _pageResetting
' and _rowPasting are shared by the loaders and the handlers, so that cells written by code do not
' trigger recalculation cell by cell. The opening-list mode decides whether opening codes come
' from the document's Openings, which locks width and height, and a mode change can clear stored
' codes in every group.
Imports Belsara
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports Belsara.Utilitys
Imports Belsara.CommonDataObjects
Imports Belsara.DialogObjects

Namespace ZALLALOR
''' <summary>
''' Every load, recalculation and store on this page works on the group that ActiveUnitDocument
''' currently points at, through its ActiveGroup or DestGroup.
''' </summary>
Public Class UnitLightEnvironment

#Region " コンストラクタ "
    ''' <summary>
    ''' Builds only the designer layout: none of the document binding, sheet editor filling or event
    ''' wiring done by the other constructor runs here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。

    End Sub
    ''' <summary>
    ''' Prepares every control before any group is loaded. SetData and RefreshRoomList later refill
    ''' the per-cell combo editors filled here, and they cast those editors to ComboBoxEditor, so
    ''' the room-name and direction cells must keep combo editors.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。
        ActiveUnitDocument = _root.ActiveDocument.UnitLightEnvironment
        _displayItemKey = WorkPageKeys.住戸_光視環境

        'ページの初期化
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        _groupTitleLabel.Text = "設計内容："
        ' Moves the label left by 3 pixels after its text is replaced.
        _groupTitleLabel.Left -= 3
        ' The summary box stays read-only on this page; the EditMode setter sets this again after
        ' every mode change.
        _summaryTextBox.ReadOnly = True

        '画面デザイン設定
        Me.InitializeControlDesignSettings(Me)
        ' Places the dummy label at a negative X equal to its own width, so it sits just outside
        ' the visible area; a 40-pixel-wide label ends up at X = -40.
        _dummyLabel.Location = New Point(-_dummyLabel.Width, _dummyLabel.Top)

        AddHandler _editManager.SheetRowDeleted, AddressOf OnSheetRowDeleted

        '説明文コントロール
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox2.Tag = DescriptionItemKeys.建具表
        _descriptionCheckBox3.Tag = DescriptionItemKeys.計算書
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        ' The third description item is forced on: it is checked and locked here, checked again
        ' after LoadDescription in SetData, and checked again before SaveDescription in StorePage.
        _descriptionCheckBox3.Checked = True
        _descriptionCheckBox3.Enabled = False

        '合計シート
        With Me._mainTotalSheet
            .DisabledBackColor = Me._root.AppConfig.EnvironmentColors.NonEditCellBack
            ' Cells 1 and 6 of the single totals row get the non-edit background and a border.
            ' RefreshResult writes the floor-area total into cell 1 and the opening-area total
            ' into cell 7.
            .Item(1, 0).BackColor = Me._root.AppConfig.EnvironmentColors.NonEditCellBack
            .Item(1, 0).SetBorder(New BorderLine(Me._mainTotalSheet.GridLine.Color, CType(7, BorderLineStyle)), CType(63, Borders))
            .Item(6, 0).BackColor = Me._root.AppConfig.EnvironmentColors.NonEditCellBack
            .Item(6, 0).SetBorder(New BorderLine(Me._mainTotalSheet.GridLine.Color, CType(7, BorderLineStyle)), CType(63, Borders))
        End With

        '結果シート
        With Me._resultSheet
            .DisabledBackColor = Me._root.AppConfig.EnvironmentColors.NonEditCellBack
        End With

        '室名コンボボックス設定
        Call RefreshPlanTypeNameComboBox()

        'シートの設定
        With _mainSheet
            .DisabledBackColor = _root.AppConfig.EnvironmentColors.NonEditCellBack
            ' Each row's room-name cell has its own combo editor, so the room list from common
            ' data is copied into every row rather than once per column.
            Dim col = ColumnKeys.室名
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                With CType(.Item(col, i).Editor, ComboBoxEditor)
                    .Items.Clear()
                    Dim li As LightEnvironmentRoom
                    For Each li In _root.CommonData.LightEnvironmentRooms
                        .Items.Add(li)
                    Next
                End With
            Next

            ' The five direction names are listed in the same N, E, S, W, H order as the result
            ' rows. RefreshResult and StorePage turn the chosen text back into a key with
            ' GetDirectionKey.
            col = ColumnKeys.方位
            Dim j As Integer
            For j = 0 To .Rows.Count - 1
                With CType(.Item(col, j).Editor, ComboBoxEditor)
                    .Items.Clear()
                    .Items.Add(ZALLALORConstants.GetDirectionName(ZALLALORConstants.DirectionTypeKeys.N))
                    .Items.Add(ZALLALORConstants.GetDirectionName(ZALLALORConstants.DirectionTypeKeys.E))
                    .Items.Add(ZALLALORConstants.GetDirectionName(ZALLALORConstants.DirectionTypeKeys.S))
                    .Items.Add(ZALLALORConstants.GetDirectionName(ZALLALORConstants.DirectionTypeKeys.W))
                    .Items.Add(ZALLALORConstants.GetDirectionName(ZALLALORConstants.DirectionTypeKeys.H))
                End With
            Next

        End With

        'ワークエリアパネルの調整
        _workAreaPanel.Dock = DockStyle.None
        ' The work panel is only as wide as the main sheet plus a margin and as tall as the base
        ' panel. The base panel, not the work panel, does the scrolling.
        _workAreaPanel.Size = New Size(Me._mainSheet.Right + ZALLALORConstants.ControlMargin, Me._baseWorkAreaPanel.Height)
        _workAreaPanel.Location = New Point(0, 0)
        _workAreaPanel.Anchor = CType((AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom), AnchorStyles)
        _workAreaPanel.AutoScroll = False
        _baseWorkAreaPanel.AutoScroll = True
        ' The handler is attached to the base panel's Resize, so the sender inside
        ' _workAreaPanel_Resize is the base panel.
        AddHandler _baseWorkAreaPanel.Resize, AddressOf _workAreaPanel_Resize


        '高さとしてMaxの値(大)を保持する
        Me._maxMainSheetHeight = Me._mainSheet.Height
        ' Saves the normal width of the reduction column; SetData restores both the
        ' calculated-ratio and reduction columns to this width after an import view has set them
        ' to 0.
        Me._saveColWidth = Me._resultSheet.Columns(ResultSheetColumnKeys.低減値).Width

        AddHandler _editManager.SheetRowDeleted, AddressOf OnSheetRowDeleted
        ' Row insertions go to the same handler as row deletions, so both rerun the room enable
        ' state and the results.
        AddHandler _editManager.SheetRowInserted, AddressOf OnSheetRowDeleted
        ' Paste start and paste end surround the paste with _rowPasting so that per-cell handlers
        ' skip their work until OnSheetCellPasted runs once.
        AddHandler _editManager.SheetCellPasting, AddressOf OnSheetCellPasting
        AddHandler _editManager.SheetCellPasted, AddressOf OnSheetCellPasted

        'ヘルプトピック        
        root.SetHelpTopic(Me, HelpTopicIDs.住戸_光視環境設計内容入力)
    End Sub
#End Region

#Region " フィールド "
    ''' <summary>
    ''' True while code writes cells. RefreshResult and the main sheet's ValueChanging and
    ''' ValueChanged handlers return at once while it is set. Handlers that set it save the old
    ''' value and restore it rather than clearing it, so a nested use cannot end a load early.
    ''' </summary>
    Private _pageInitializing As Boolean = False
#End Region

#Region " Formデザイナの作成したイベント "
    ''' <summary>
    ''' Runs only for documents whose saved version is stored: the first three characters are read
    ''' as a number, and only a value of 1.2 or more goes on to the opening-list checks.
    ''' </summary>
    Private Sub mybase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'VERあり新規サーバ版から入った場合
        If Me._root.ActiveDocument.Properties.VersionOfLastSaved.Length > 0 Then
            If ConvertValue.ToDouble(Me._root.ActiveDocument.Properties.VersionOfLastSaved.Substring(0, 3)) >= 1.2 Then
                ' When no opening-list mode has been chosen yet, the user picks one with first =
                ' True, which keeps stored codes that match existing openings. Otherwise the
                ' stored mode is applied to the editors with modeChanged = False, so no stored
                ' data is removed.
                If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.None Then
                    Dim dlg As New Belsara.DialogObjects.SelectUseOpenSectionListDialog(Me._root, True)
                    dlg.useMode = Me._root.ActiveDocument.Properties.UseOpenSectionListMode
                    'キャンセルボタン押下時は再入力時で入るのでOKの時だけ登録
                    If dlg.ShowDialog(Me) = DialogResult.OK Then
                        Me._root.ActiveDocument.Properties.UseOpenSectionListMode = dlg.useMode
                        Me.UseOpenSectionListModeChanged(dlg.useMode, True)
                    End If
                Else
                    Me.UseOpenSectionListModeChanged(Me._root.ActiveDocument.Properties.UseOpenSectionListMode, False, False)
                End If
                If Not _containerForm Is Nothing Then
                    Me._containerForm.menuButtonCtrl()
                End If
            End If
        End If
    End Sub
#End Region

#Region " メソッド "

    ''' <summary>
    ''' 結果シートの再計算を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshResult()
        ' Rebuilds the totals and the result sheet from the main sheet. It returns during a reset
        ' or a load, so bulk writes do not recompute once per cell; those callers call it once
        ' after clearing the flag.
        If _pageResetting Or _pageInitializing Then Return
        ' The construction label is shown only in the import view set up by SetData. In that view
        ' the ratios are not recomputed, and the final-result column simply copies the display
        ' values loaded from the document.
        Dim _constructionFlg As Boolean = False
        If _constructionLabel.Visible Then
            _constructionFlg = True
        End If

        Dim i, j As Integer
        Dim Total As Decimal = Decimal.Zero
        ' The array is indexed by direction key minus one, the same offset the result loop below
        ' uses for its row, so the keys N through H fall on the result rows for north through
        ' overhead.
        Dim directionUse(4) As Decimal
        directionUse(ConstructionDirectionKind.北) = Decimal.Zero
        directionUse(ConstructionDirectionKind.東) = Decimal.Zero
        directionUse(ConstructionDirectionKind.南) = Decimal.Zero
        directionUse(ConstructionDirectionKind.西) = Decimal.Zero
        directionUse(ConstructionDirectionKind.真上) = Decimal.Zero
        ' Collects each direction that has a positive opening area once; its count decides whether
        ' reduction values are subtracted.
        Dim dic As New List(Of ZALLALORConstants.DirectionTypeKeys)
        Dim Total2 As Decimal = Decimal.Zero
        Dim area As Decimal
        Dim area2 As Decimal
        Dim direct As ZALLALORConstants.DirectionTypeKeys
        With Me._mainSheet
            For i = 0 To .Rows.Count - 1
                ' An empty cell converts to zero, so blank rows add nothing to either total.
                area = CType(.Item(ColumnKeys.開口面積, i).Value, Decimal)
                area2 = CType(.Item(ColumnKeys.居室面積, i).Value, Decimal)
                Total += area
                Total2 += area2
                '方位別開口面積の加算
                If area > 0 Then
                    direct = ZALLALORConstants.GetDirectionKey(.Item(ColumnKeys.方位, i).Text)
                    If direct <> ZALLALORConstants.DirectionTypeKeys.None Then
                        directionUse(direct - 1) += area
                        If dic.Contains(direct) = False Then
                            dic.Add(direct)
                        End If
                    End If
                End If


            Next

            With Me._mainTotalSheet
                ' Redraw is switched off around the two writes so the totals row repaints once.
                .Redraw = False
                .Item(TotalSheetColumnKeys.床面積合計, 0).Value = Total2
                .Item(7, 0).Value = Total
                .Redraw = True
            End With

            '結果シート
            With Me._resultSheet
                ' Keeps the caller's redraw state and puts it back at the end instead of forcing
                ' it on.
                Dim bb As Boolean = .Redraw
                .Redraw = False
                ' One pass per direction row, with the row at index i - 1.
                For i = ZALLALORConstants.DirectionTypeKeys.N To ZALLALORConstants.DirectionTypeKeys.H
                    '計算しない(ただの空シート）場合
                    If _constructionFlg = False Then
                        '0.00の表示を削除
                        .Item(ResultSheetColumnKeys.開口面積, i - 1).Text = directionUse(i - 1).ToString("0.00")

                        '開口率をだす
                        '小数0の場合は"-"を表示
                        Dim rratio As Decimal = Decimal.Zero
                        ' The calculated ratio is the direction's share of all opening area,
                        ' floored. For example, north 3.00 and south 7.00 of a 10.00 total give 30
                        ' and 70.
                        If Total > Decimal.Zero Then
                            rratio = Math.Floor(CType(directionUse(i - 1) / Total * 100, Decimal))
                        End If
                        ' A direction with no opening area shows "-" instead of a number.
                        If directionUse(i - 1) = Decimal.Zero Then
                            .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).Text = "-"
                            .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                        Else
                            '0%の場合は表示を変更し、しかも0以上にまるめる
                            If rratio = 0 Then
                                '2010/10/27仕様訂正
                                '0.0001%等の値を含むため、設定値以上を表す記号を挿入。
                                .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).Text = "0%以上"
                                .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                            Else
                                .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).Text = rratio.ToString("0")
                                .Item(ResultSheetColumnKeys.開口比_計算値, (i - 1)).AlignHorizontal = CType(1, AlignHorizontal)
                            End If
                        End If

                        Dim predecreaser As Decimal  '低減値(前)
                        ' The reduction entered in the same result row is subtracted from the
                        ' ratio below.
                        predecreaser = CType(.Item(ResultSheetColumnKeys.低減値, (i - 1)).Value, Decimal)
                        Dim nextdecrease As Decimal  '低減値(後)(すなわち表示値のこと)
                        Dim viewratio As Decimal = Decimal.Zero  '開口率表示値
                        If directionUse(i - 1) = Decimal.Zero Then
                            .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).Text = "-"
                            .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                        Else
                            ' With openings in only one direction, no reduction is applied and the
                            ' display value is the floored ratio itself; a single south opening
                            ' gives 100.
                            If dic.Count <= 1 Then
                                '低減値がない場合（＝１方位しか入力がない）には100%として出力するのが仕様。
                                '小数点第一位のみ表示。
                                nextdecrease = Math.Floor(rratio)
                            Else
                                '低減値がある場合は文章のとおりの計算式による演算を行う。
                                nextdecrease = Math.Floor(rratio - predecreaser)
                            End If
                            ' Any result below 1, negative ones included, is stored as 0.1 (the
                            ' Decimal constructor with value 1 and scale 1) and displayed as
                            ' "0%以上". Integer results are stored as they are.
                            If nextdecrease < 0 Or (nextdecrease >= 0 And nextdecrease < 1) Then
                                '5月重複分で、ローカル変数をviewratioに統一した
                                viewratio = New Decimal(1, 0, 0, False, 1)
                            Else
                                viewratio = nextdecrease
                            End If
                            If nextdecrease < 0 Or (nextdecrease >= 0 And nextdecrease < 1) Then
                                '2010/10/27仕様訂正
                                '0.0001%等の値を含むため、設定値以上を表す記号を挿入。
                                .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).Text = "0%以上"
                                .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                            Else
                                .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).Text = nextdecrease.ToString()
                                .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).AlignHorizontal = CType(1, AlignHorizontal)
                            End If
                        End If
                        ' The final-result column holds a numeric form: 0 for a direction with no
                        ' area, 0.1 for a result below 1, otherwise the integer display value.
                        .Item(ResultSheetColumnKeys.開口比_表示値_計算結果, (i - 1)).Text = viewratio.ToString
                    Else
                        ' In the import view the final result is the loaded display text, copied
                        ' unchanged.
                        .Item(ResultSheetColumnKeys.開口比_表示値_計算結果, (i - 1)).Text = .Item(ResultSheetColumnKeys.開口比_表示値, (i - 1)).Text
                    End If
                Next

                '単純開口比（低減値あり）

                If _constructionFlg = False Then
                    ' The last result row is the simple ratio: total opening area against total
                    ' floor area.
                    .Item(ResultSheetColumnKeys.開口面積, (.Rows.Count - 1)).Text = Total.ToString("0.00")

                    '開口率をだす
                    '小数0の場合は"-"を表示
                    Dim totalRratio As Decimal = Decimal.Zero
                    ' For example, 10.00 of openings on 50.00 of floor gives 20. With no floor
                    ' area the ratio stays 0.
                    If Total2 > Decimal.Zero Then
                        totalRratio = Math.Floor(CType(Total / Total2 * 100, Decimal))
                    End If
                    ' "-" appears only when there is no opening area at all. Openings with zero
                    ' floor area show a calculated value of 0.
                    If Total = Decimal.Zero Then
                        .Item(ResultSheetColumnKeys.開口比_計算値, (.Rows.Count - 1)).Text = "-"
                        .Item(ResultSheetColumnKeys.開口比_計算値, (.Rows.Count - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                    Else
                        '表示はそのまま
                        .Item(ResultSheetColumnKeys.開口比_計算値, (.Rows.Count - 1)).Text = totalRratio.ToString("0")
                        .Item(ResultSheetColumnKeys.開口比_計算値, (.Rows.Count - 1)).AlignHorizontal = CType(1, AlignHorizontal)
                    End If


                    Dim decreaser As Decimal
                    decreaser = CType(.Item(ResultSheetColumnKeys.低減値, (.Rows.Count - 1)).Value, Decimal)
                    Dim displayValue As Decimal
                    ' The reduction is subtracted from the simple ratio and floored; 20 with a
                    ' reduction of 3 gives 17.
                    displayValue = Math.Floor(totalRratio - decreaser)  '実内容：単純＋低減値を演算して低減上の表示値
                    Dim viewratio As Decimal = Decimal.Zero  '開口率表示値(まるめあり)
                    ' When the simple ratio is 0 the final result stays 0. Otherwise a result
                    ' below 1 becomes 0.1, as in the direction rows.
                    If totalRratio > 0 Then
                        If displayValue < 0 Or (displayValue >= 0 And displayValue < 1) Then
                            '5月重複分で、ローカル変数をviewratioに統一した
                            viewratio = New Decimal(1, 0, 0, False, 1)
                        Else
                            viewratio = displayValue
                        End If
                    End If
                    '開口比_表示値_計算結果(E列)にはビフォーアフター双方ともまるめあり最低値数値（整数の正）+制限文字入り
                    .Item(ResultSheetColumnKeys.開口比_表示値_計算結果, (.Rows.Count - 1)).Text = viewratio.ToString

                    ' Unlike the direction rows, this row tests the floored ratio rather than the
                    ' area, so 0.4 of openings on 50.00 of floor (0.8 percent) shows "-" in the
                    ' display column.
                    If totalRratio = 0 Then
                        '画面開口比_計算値(D列)のビフォー表示
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).Text = "-"
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                    ElseIf displayValue < 0 Or (displayValue >= 0 And displayValue < 1) Then
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).Text = "0%以上"
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).AlignHorizontal = CType(2, AlignHorizontal)
                    Else
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).Text = displayValue.ToString
                        .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).AlignHorizontal = CType(1, AlignHorizontal)
                    End If



                Else
                    .Item(ResultSheetColumnKeys.開口比_表示値_計算結果, (.Rows.Count - 1)).Text = .Item(ResultSheetColumnKeys.開口比_表示値, (.Rows.Count - 1)).Text
                End If
                .Redraw = bb
            End With

            '低減値
            _reductionLabel.Text = Me._document.UnitLightEnvironment.DefaultDecreaseValue.ToString & " %"
        End With
    End Sub

    ''' <summary>
    ''' グルーピングの再計算を行います
    ''' </summary>
    ''' <param name="creatingGroup">作成中のグループ</param>
    ''' <remarks></remarks>
    Private Sub RefreshGrouping(Optional ByVal creatingGroup As Group = Nothing)
        ' The summary is built before regrouping. After the regroup renumbers the groups, the
        ' first group whose summary equals this text passes its number to the group being created.
        Dim summary As String
        summary = Me.CreateDefaultSummary()
        '図面グルーピングの実行
        Me._document.UnitLightEnvironment.RefreshGrouping()
        'グループ再採番結果を作成中グループに反映
        If Not creatingGroup Is Nothing Then
            Dim g As Group
            For Each g In Me._document.UnitLightEnvironment.Groups
                If g.Summary = summary Then
                    creatingGroup.ArrangedGroupNumber = g.ArrangedGroupNumber
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 室名専用コンボボックス設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshPlanTypeNameComboBox()
        ' Builds a new, empty name collection and lets DiagramCellPropertyDialog.LoadPlanTypeName
        ' fill the type combo from the diagram's rooms.
        Dim _planTypeNames As New PlanTypeNameCollection(_root.CommonData)
        _planTypeNames.Clear()
        DiagramCellPropertyDialog.LoadPlanTypeName(_root.ActiveDocument.DiagramRoot.Rooms, Me._typeComboBox, _root.ActiveDocument.DiagramRoot.Rooms, _planTypeNames)
    End Sub

    ''' <summary>
    ''' 居室名リスト更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshRoomList()
        'cmdファイル読み込み
        Dim path As String = _root.AppConfig.CommonFilePath & "\" & CommonData.CommonFileName & CommonData.DefaultFileExtension
        ' Reopens the common data file from the configured folder, so that room names just
        ' registered in RegistRoomNameDialog reach LightEnvironmentRooms.
        _root.CommonData.Open(path)
        'シートの設定
        With _mainSheet
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                ' Column 0 is the room-name column; every row's editor is refilled because each
                ' cell has its own item list.
                With CType(.Item(0, i).Editor, ComboBoxEditor)
                    .Items.Clear()
                    Dim li As LightEnvironmentRoom
                    For Each li In _root.CommonData.LightEnvironmentRooms
                        .Items.Add(li)
                    Next
                End With
            Next

        End With
    End Sub

    ''' <summary>
    ''' 開口符合リスト更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshOpeningList()
        Dim sortList As New SortedList(Of Integer, DocumentObjects.Opening)
        For Each opening As DocumentObjects.Opening In _root.ActiveDocument.Openings
            ' Openings are sorted by Number, and when two openings share a Number only the first
            ' one met is kept.
            If sortList.ContainsKey(opening.Number) = False Then
                sortList.Add(opening.Number, opening)
            End If
        Next
        'シートの設定
        With _mainSheet
            '開口符号コンボボックス（常にリストの一覧を取得したい）
            For i As Integer = 0 To .Rows.Count - 1
                ' Column 3 is the opening-code column. Its items are the Opening objects
                ' themselves, refilled for every row.
                With CType(.Item(3, i).Editor, ComboBoxEditor)
                    .Items.Clear()
                    For Each opening As DocumentObjects.Opening In sortList.Values
                        .Items.Add(opening)
                    Next
                End With
            Next
        End With 'main

    End Sub


    ''' <summary>
    ''' 手動でページを更新します
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub SetData()
        ' The flag stays set for the whole load, so every cell written below skips the change
        ' handlers; it is cleared just before the single RefreshResult at the end.
        _pageInitializing = True
        ' A load needs both a selected group and a unit document; otherwise only the opening list
        ' may be refreshed.
        If Not Me.ActiveGroup Is Nothing AndAlso Not Me.ActiveUnitDocument Is Nothing Then
            Dim doc As DocumentUnitLightEnvironment
            doc = CType(Me.ActiveUnitDocument, DocumentUnitLightEnvironment)
            Dim redrowBefore As Boolean
            redrowBefore = _mainSheet.Redraw
            _mainSheet.Redraw = False
            Dim rng As New Range(0, 0, ColumnKeys.max, Me._mainSheet.Rows.Count - 1)
            ' Clears columns 0 through ColumnKeys.max on every row, the same range ResetPage
            ' clears, so no value from the previous group remains.
            Me._mainSheet.Clear(rng, CType(1, DataTransferMode))

            '初期表示は、実体のないテーブル短期間表示回避のため、最後に必要な再表示を行うことに変更

            '不可シート非表示とリフレッシュ
            Me.RefreshRoomList()
            If _root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
                Me.RefreshOpeningList()
            End If
            ' Writes the default reduction into every result row; the stored reductions read
            ' further down then overwrite it row by row.
            Me.SetDefaultDecreaseValues()

            Dim calcFlg As Boolean = False
            Dim importFlg As Boolean = False
            ' The two flags are read only in the construction modes. importFlg is set when either
            ' stored flag is true, and calcFlg picks the label text.
            If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                calcFlg = doc.GetBoolValue(DocumentUnitLightEnvironmentKeys.建設評価データ)
                importFlg = calcFlg Or doc.GetBoolValue(DocumentUnitLightEnvironmentKeys.インポートデータ)
            End If

            '建設評価運転インポート処理(2011/1最低保障)
            If importFlg = True Then
                ' The import view hides the calculated-ratio and reduction columns by setting
                ' their width to 0 and shows the construction label, which in turn makes
                ' RefreshResult skip recalculation.
                Me._resultSheet.Columns.Item(ResultSheetColumnKeys.開口比_計算値).Width = 0
                Me._resultSheet.Columns.Item(ResultSheetColumnKeys.低減値).Width = 0
                Me._constructionLabel.Visible = True
                If calcFlg = False Then
                    Me._constructionLabel.Text = "※設計時を下回る開口部なし。"
                Else
                    Me._constructionLabel.Text = "※建設評価で設計時を下回る開口部あり。"
                End If
            Else
                Me._resultSheet.Columns.Item(ResultSheetColumnKeys.開口比_計算値).Width = _saveColWidth
                Me._resultSheet.Columns.Item(ResultSheetColumnKeys.低減値).Width = _saveColWidth
                Me._constructionLabel.Visible = False

            End If

            ' The plan type text is stored under the Offset key, the same key StorePage writes it
            ' to.
            _typeComboBox.Text = doc.GetValue(DocumentUnitLightEnvironmentKeys.Offset)

            'メインシート
            Dim n As Integer = 0
            Dim key As DocumentUnitLightEnvironmentKeys
            ' Exactly twelve rows are read, 0 through 11, the same count
            ' UseOpenSectionListModeChanged walks, so the main sheet needs at least twelve rows.
            For n = 0 To 11
                _mainSheet.Item(0, n).Text = doc.GetValue(doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.室名))
                key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.居室面積)
                _mainSheet.Item(1, n).Text = doc.GetValue(key)
                key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.方位)
                ' Directions are stored as integer keys and turned back into display names here.
                _mainSheet.Item(2, n).Text = ZALLALORConstants.GetDirectionName(CType(doc.GetIntValue(key), ZALLALORConstants.DirectionTypeKeys))
                key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.開口符号)
                _mainSheet.Item(3, n).Text = doc.GetValue(key)
                key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.幅)
                _mainSheet.Item(4, n).Text = doc.GetValue(key)
                key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.高さ)
                _mainSheet.Item(5, n).Text = doc.GetValue(key)
                '行削除した行になんらかの値が存在する場合（幅か高さに値があればよい-->CStrはNullでもつく）はみえるのが仕様
                'そのために個数を取得する処理
                If _mainSheet.Item(4, n).Text.Length > 0 Or _mainSheet.Item(5, n).Text.Length > 0 Then
                    key = doc.GetDataKey(n, DocumentUnitLightEnvironmentKeys.個数)
                    Dim num As String = ""
                    If Not doc.TryGetValue(key, num) Then
                        'nullの場合固定
                        num = "1"
                    End If
                    _mainSheet.Item(6, n).Text = num
                End If


                ' The opening area is recomputed from width, height and count rather than read
                ' from the stored area.
                Me.RefreshOpeningArea(n)
            Next


            Dim j As Integer
            For j = 0 To _resultSheet.Rows.Count - 1
                ' Result rows read their reduction from key 50 + row. In the import view, key 30 +
                ' row gives the opening area and key 60 + row the display value; these are the
                ' offsets StorePage writes to.
                key = CType(50 + j, DocumentUnitLightEnvironmentKeys)
                Dim val As Integer = doc.GetIntValue(key)
                _resultSheet.Item(ResultSheetColumnKeys.低減値, j).Text = val.ToString
                If importFlg Then
                    key = CType(30 + j, DocumentUnitLightEnvironmentKeys)
                    _resultSheet.Item(ResultSheetColumnKeys.開口面積, j).Text = doc.GetValue(key).ToString
                    ' An imported row with no opening area shows "-" rather than its stored
                    ' display value.
                    If ConvertValue.ToDecimal(_resultSheet.Item(ResultSheetColumnKeys.開口面積, j).Text) > 0 Then
                        key = CType(60 + j, DocumentUnitLightEnvironmentKeys)
                        _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, j).Text = doc.GetValue(key).ToString
                        _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, j).AlignHorizontal = CType(1, AlignHorizontal)
                    Else
                        _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, j).Text = "-"
                        _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, j).AlignHorizontal = CType(2, AlignHorizontal)

                    End If
                End If
            Next

            ' Runs after all room names and floor areas are loaded, so duplicate room names are
            ' resolved against the full sheet.
            Me.RefreshRoomEnableState()

            Me._mainSheet.Redraw = redrowBefore
            ''---説明文項目----------------------------------------------------
            LoadDescription(_descriptionPanel, ActiveUnitDocument)
            If _descriptionCheckBox3.Checked = False Then
                _descriptionCheckBox3.Checked = True
            End If
        ElseIf _root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use Then
            'コピペ渡りの場合、グループが選択されていないため開口符号リストの初期化を行う(2009/10/5)
            Me.RefreshOpeningList()
        End If
        ' Cleared before the refresh calls below, which return early while it is set.
        _pageInitializing = False
        'パフォーマンス向上
        Me.RefreshResult()
        RefreshEnableState()
        'グルーピング実行
        RefreshGrouping()
        RefreshResultGroupLabel()

    End Sub

    Protected Overrides Function GetTemporaryGroup() As Group
        ' The temporary group comes from a separate DocumentUnitLightEnvironment built over the
        ' same document, not from ActiveUnitDocument.
        Dim doc As New DocumentUnitLightEnvironment(_document)
        Return doc.Groups.Add()
    End Function

    ''' <summary>
    ''' 手動でページを更新します
    ''' </summary>
    ''' <remarks></remarks>
    Overrides Sub RefreshPage()
        ' The base refresh runs first; SetData then reloads the sheets, and the description panel
        ' is reconnected after SetData has loaded it.
        MyBase.RefreshPage()
        SetData()
        Me.ConnectDescription(_descriptionPanel)

    End Sub

    Overrides Sub ResetPage()
        MyBase.ResetPage()
        ' Set while the sheet is cleared so that the ValueChanging and ValueChanged handlers
        ' ignore the cleared cells; it is cleared before the defaults and the recalculation.
        Me._pageResetting = True
        '室名リストの更新
        Me.RefreshPlanTypeNameComboBox()
        Dim rng As Range

        With Me._mainSheet
            Dim bb As Boolean = .Redraw
            .Redraw = False
            rng = New Range(0, 0, ColumnKeys.max, Me._mainSheet.Rows.Count - 1)
            Me._mainSheet.Clear(rng, CType(1, DataTransferMode))
            .Redraw = bb
        End With
        Me._pageResetting = False
        ' The default reduction, room enable state and results are rebuilt on the now empty sheet,
        ' leaving a blank page ready for new input.
        Call SetDefaultDecreaseValues()
        Call RefreshRoomEnableState()
        Call Me.RefreshResult()
        Me.RefreshResultGroupLabel()
    End Sub

    ''' <summary>
    ''' 閉じる時の処理を行います
    ''' </summary>
    ''' <remarks></remarks>
    Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' The description panel is released before its values are saved to the active unit
        ' document.
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' 登録ボタンクリック時のcommand実行処理（入力、保存に応じて実行される）
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        ' Nothing is stored, and the base store is not called, when storing has been cancelled.
        If Me.CancelStorePage = True Then
            Return
        End If

        MyBase.StorePage()

        ' Values go to DestGroup, which RegistButtonClickEvent sets to the new or active group
        ' before calling this method.
        If Not Me.ActiveUnitDocument Is Nothing AndAlso Not Me.ActiveUnitDocument.DestGroup Is Nothing Then
            Dim isFull As Boolean
            Dim tname As String
            Dim i, k As Integer
            Dim val As DocumentUnitLightEnvironmentKeys
            Dim doc As DocumentUnitLightEnvironment
            doc = CType(Me.ActiveUnitDocument, DocumentUnitLightEnvironment)
            '住所以外ロジックを基本的に変更する必要なし。
            'allclearを行う(2009/5)
            doc.DestGroup.DataDictionary.Clear()

            'メイン情報
            doc.SetValue(DocumentUnitLightEnvironmentKeys.Offset, _typeComboBox.Text)

            'メインシート
            For i = 0 To _mainSheet.Rows.Count - 1
                ' A row counts as filled when any column has text; rows with no text at all are
                ' not stored.
                isFull = False
                For k = 0 To _mainSheet.Columns.Count - 1
                    If _mainSheet.Item(k, i).Text.Length > 0 Then
                        isFull = True
                    End If
                Next
                tname = _mainSheet.Item(0, i).Text
                'データのぬけを許さない変更によりデータがある行に対しての処理をしているが、
                'その際にListデータとの整合のために内容のある行に対しては常にデータを作成する格好をとる
                'ただし、内容クリア時でも内容を保持する必要はなくなった（2007/11/30)
                'ためその時のみisfullでの処理をするように修正した
                If isFull = True Then
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.室名)
                    doc.SetValue(val, tname)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.居室面積)
                    doc.SetValue(val, _mainSheet.Item(1, i).Text)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.方位)
                    ' The direction is stored as the integer form of its key, which SetData turns
                    ' back into a name.
                    doc.SetValue(val, CInt(ZALLALORConstants.GetDirectionKey(_mainSheet.Item(2, i).Text)).ToString)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.開口符号)
                    doc.SetValue(val, _mainSheet.Item(3, i).Text)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.幅)
                    doc.SetValue(val, _mainSheet.Item(4, i).Text)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.高さ)
                    doc.SetValue(val, _mainSheet.Item(5, i).Text)
                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.個数)
                    doc.SetValue(val, _mainSheet.Item(6, i).Text)

                    val = doc.GetDataKey(i, DocumentUnitLightEnvironmentKeys.開口面積)
                    ' The opening area is stored as its displayed text, with the thousands
                    ' separator and two decimals from RefreshOpeningArea.
                    doc.SetValue(val, _mainSheet.Item(7, i).Text)
                End If

            Next

            Dim j As Integer
            For j = 0 To _resultSheet.Rows.Count - 1
                ' Each result row is stored under five keys: 30 + row for opening area, 50 + row
                ' for reduction, 70 + row for calculated ratio, 60 + row for display value and 80
                ' + row for the final result.
                val = CType(30 + j, DocumentUnitLightEnvironmentKeys)
                doc.SetValue(val, _resultSheet.Item(ResultSheetColumnKeys.開口面積, j).Text)
                val = CType(50 + j, DocumentUnitLightEnvironmentKeys)
                doc.SetValue(val, _resultSheet.Item(ResultSheetColumnKeys.低減値, j).Text)
                val = CType(70 + j, DocumentUnitLightEnvironmentKeys)
                doc.SetValue(val, _resultSheet.Item(ResultSheetColumnKeys.開口比_計算値, j).Text)
                val = CType(60 + j, DocumentUnitLightEnvironmentKeys)
                doc.SetValue(val, _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, j).Text)
                val = CType(80 + j, DocumentUnitLightEnvironmentKeys)
                doc.SetValue(val, _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値_計算結果, j).Text)
            Next
            If _descriptionCheckBox3.Checked = False Then _descriptionCheckBox3.Checked = True
            SaveDescription(_descriptionPanel, ActiveUnitDocument)
            ' The floor-area total from cell 1 of the totals row is passed to SetLivingRoomArea.
            doc.SetLivingRoomArea(True, _mainTotalSheet.Item(1, 0).Value.ToString.Trim)
        End If

    End Sub


    ''' <summary>
    ''' 登録ボタンを押した際の、OKボタンハンドラー
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)
        Dim planTypeName As String = ""
        Dim userNumbers As String = ""
        ' With no type selected, the name compared below is empty, so every room with a type set
        ' counts as a mismatch.
        If Not Me._typeComboBox.SelectedItem Is Nothing Then
            planTypeName = Me._typeComboBox.SelectedItem.ToString
        End If

        'つながりの判定や空白戸番を除くため、ValidUnitを使う
        '選択範囲の住戸取得
        Dim rooms() As DiagramRoom
        ' ToValidUnits turns the dialog's selected diagram items into units before the type
        ' comparison.
        rooms = Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
        Dim room As DiagramRoom
        Dim otherTypeNumberList As New System.Collections.Generic.List(Of String)
        Dim otherTypeNames As String
        Dim otherTypeName As String
        For Each room In rooms
            'タイプ名のチェック
            If room.PlanTypeName <> planTypeName Then
                otherTypeNames = room.PlanTypeName
                ' Rooms with no type are listed under a fixed placeholder name, and each name
                ' appears once in the message.
                If otherTypeNames.Length = 0 Then otherTypeNames = "タイプ未設定"
                If otherTypeNumberList.Contains(otherTypeNames) = False Then
                    otherTypeNumberList.Add(otherTypeNames)
                End If
                If userNumbers.Length > 0 Then userNumbers += ","
                userNumbers &= room.UnitNumber
            End If
        Next

        'タイプ名不一致の住戸有りの場合、登録できないように入力をキャンセルさせる
        If otherTypeNumberList.Count > 0 Then
            otherTypeNames = ""
            For Each otherTypeName In otherTypeNumberList
                If otherTypeNames.Length > 0 Then otherTypeNames += ","
                otherTypeNames += otherTypeName
            Next
            MessageBox.Show("選択範囲に設計タイプ名が一致しない住戸が含まれているため登録できません。" & vbCrLf & vbCrLf & _
                            otherTypeNames, _
                Application.ProductName, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            'キャンセルさせる
            e.Cancel = True
        End If

        '外壁開口部が入力されているのに方位の入力がない場合、警告する。
        '20080123追加　仕様書 S-124
        If Me._document.ApplicationSummary.IsSoundChecked = True Then
            Dim room2 As DiagramRoom
            Dim unitSound As DocumentObjects.DocumentUnitSoundOpening
            Dim groupList As New System.Collections.Generic.List(Of DocumentObjects.Group)
            Dim gp As DocumentObjects.Group
            unitSound = Me._document.UnitSoundOpening
            ' PrintingFlg is set for the group lookups and cleared after the loop.
            unitSound.PrintingFlg = True
            Dim matchFlg As Boolean = False
            Dim greater_0 As String = "0%以上"
            Dim direct As String = ""

            For Each room2 In rooms
                gp = unitSound.FindRoom(room2)
                If gp Is Nothing = False Then
                    ' Each sound group is checked once, however many selected units it contains.
                    If groupList.Contains(gp) = False Then
                        gp.Activate()
                        Dim valueN As Decimal = Decimal.Zero
                        direct = ""
                        ' Column 5 is the display-value column and rows 0 to 3 are north, east,
                        ' south and west. "0%以上" counts as 1 and "-" fails to parse and counts as
                        ' 0.
                        direct = _resultSheet.Item(5, 0).Text
                        If direct = greater_0 Then valueN = 1D Else Decimal.TryParse(direct, valueN)
                        ' A mismatch is either a direction marked as having no opening while this
                        ' page shows a value above 0, or a direction not so marked while this page
                        ' shows 0.
                        If unitSound.GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_北_該当なし) = True Then
                            '該当なしの選択がされている場合は不一致
                            If valueN > Decimal.Zero Then
                                matchFlg = True
                            End If
                        Else
                            If valueN = 0 Then
                                matchFlg = True
                            End If
                        End If
                        direct = ""
                        Dim valueE As Decimal = Decimal.Zero
                        direct = _resultSheet.Item(5, 1).Text
                        If direct = greater_0 Then valueE = 1D Else Decimal.TryParse(direct, valueE)
                        If unitSound.GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_東_該当なし) = True Then
                            '該当なしの選択がされている場合は不一致
                            If valueE > Decimal.Zero Then
                                matchFlg = True
                            End If
                        Else
                            If valueE = 0 Then
                                matchFlg = True
                            End If
                        End If
                        direct = ""
                        Dim valueS As Decimal = Decimal.Zero
                        direct = _resultSheet.Item(5, 2).Text
                        If direct = greater_0 Then valueS = 1D Else Decimal.TryParse(direct, valueS)
                        If unitSound.GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_南_該当なし) = True Then
                            '該当なしの選択がされている場合は不一致
                            If valueS > Decimal.Zero Then
                                matchFlg = True
                            End If
                        Else
                            If valueS = 0 Then
                                matchFlg = True
                            End If
                        End If
                        direct = ""
                        Dim valueW As Decimal = Decimal.Zero
                        direct = _resultSheet.Item(5, 3).Text
                        If direct = greater_0 Then valueW = 1D Else Decimal.TryParse(direct, valueW)
                        If unitSound.GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_西_該当なし) = True Then
                            '該当なしの選択がされている場合は不一致
                            If valueW > Decimal.Zero Then
                                matchFlg = True
                            End If
                        Else
                            If valueW = 0 Then
                                matchFlg = True
                            End If
                        End If

                        groupList.Add(gp)
                    End If
                End If
            Next
            unitSound.PrintingFlg = False
            ' Any mismatch asks for confirmation, with No as the default button; anything but Yes
            ' cancels the registration.
            If matchFlg = True Then
                If MessageBox.Show("音環境の外壁開口部が入力されている方位と一致していません。" & vbCrLf & _
                    "このまま登録しますか?", _
                    Application.ProductName, _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    Return
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 初期グループ名の作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreateDefaultSummary() As String
        ' Builds the default group summary from the display-value column, for example "北30%, 南67%,
        ' 単純20%".
        Dim sum As String = ""
        Dim i As Integer
        Dim j As Integer
        With Me._resultSheet
            For i = 0 To .Rows.Count - 1
                Dim val As String = .Item(ResultSheetColumnKeys.開口比_表示値, i).Text

                '開口面積がある場合のみ表示(開口面積がある段階で値は必ずはいっているという認識：ただし下段に出ているわけではないので)
                If _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, i).Text.Length > 0 And _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, i).Text <> "-" Then
                    If sum.Length > 0 Then
                        sum &= ", "
                    End If
                    ' The row index is matched against ConstructionDirectionKind, so rows 0 to 5
                    ' give the four directions, overhead and simple.
                    Select Case i

                        Case ConstructionDirectionKind.北
                            sum &= "北"
                        Case ConstructionDirectionKind.東
                            sum &= "東"
                        Case ConstructionDirectionKind.南
                            sum &= "南"
                        Case ConstructionDirectionKind.西
                            sum &= "西"
                        Case ConstructionDirectionKind.真上
                            sum &= "真上"
                        Case ConstructionDirectionKind.単純
                            sum &= "単純"
                    End Select
                    j = 0
                    ' Whole numbers get a percent sign appended, while text such as "0%以上" is
                    ' appended as it is, giving "東0%以上".
                    If Integer.TryParse(val, j) Then
                        sum &= j.ToString & "%"
                    Else
                        '非表示の場合は文字を出力(整数かどうかは見ない)
                        sum &= _resultSheet.Item(ResultSheetColumnKeys.開口比_表示値, i).Text
                    End If
                End If
            Next
        End With

        Return sum

    End Function

    ''' <summary>
    ''' 低減値の設定内容を名称入力欄へ表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshResultGroupLabel()
        '2008/12/休会明け追加
        '編集中グループ表示
        If Me.EditMode = EditModeKeys.設計内容の変更 Then
            ' Shown only when changing an existing design with an active group. A number of 0 or
            ' less shows a blank white box, and a positive number picks its colour from
            ' GroupColorInformations.
            If Not Me._activeUnitDocument.ActiveGroup Is Nothing Then
                Dim number As Integer = Me._activeUnitDocument.ActiveGroup.ArrangedGroupNumber
                If number > 0 Then
                    Me._groupNumberLabel.Text = number.ToString
                    Me._groupNumberLabel.BackColor = Me._root.AppConfig.GroupColorInformations(number).DisplayColor
                Else
                    Me._groupNumberLabel.Text = ""
                    Me._groupNumberLabel.BackColor = Color.White
                End If
                ' Light text is used on a dark background and dark text otherwise.
                Me._groupNumberLabel.ForeColor = If(ZALLALORConstants.IsDark(Me._groupNumberLabel.BackColor), SystemColors.HighlightText, SystemColors.ControlText)
                Me._groupingResultGroupBox.Visible = True
            End If
        Else
            'キャンセル時にActiveGroupが再生成される時があるため、新登録時にはグルーピング結果のグループ番号を表示しない。
            Me._groupingResultGroupBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' 登録ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        ' A plan type must be chosen before anything else is checked.
        If _typeComboBox.SelectedItem Is Nothing Then
            _typeComboBox.Focus()
            MessageBox.Show("設計タイプを選択してください。", _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            Return
        End If
        If _activeUnitDocument Is Nothing Then Return

        If Me.ContainerForm.EditMode = EditModeKeys.設計内容の入力 Or Me.ContainerForm.EditMode = EditModeKeys.設計内容の変更 Then

            ' Refuses to register content already held by a different group. The message gives
            ' that group's list position plus one, not its arranged number.
            Dim preGroup As Group = Me.SearchPreexistingGroup()
            If Not preGroup Is Nothing AndAlso preGroup IsNot _activeUnitDocument.ActiveGroup Then
                MessageBox.Show("グループ" & (preGroup.IndexOf + 1).ToString & "に同じ設計内容が登録されています。", _
                                Application.ProductName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                Return
            End If
        End If
        Select Case Me.ContainerForm.EditMode
            Case EditModeKeys.設計内容の入力

                'サマリー・グループの確認
                Dim confirmDlg As New GroupConfirmDialog(Me._root, GroupConfirmDialogModeKeys.新規登録)
                ' The same two handlers are attached in both modes and removed after the dialog
                ' closes, so the dialog holds no reference to this page afterwards.
                AddHandler confirmDlg.OkButton_Clicked, New GroupConfirmDialog.OkButton_ClickedEventHandler(AddressOf OnGroupConfirmDialog_OKButtonClicked)
                AddHandler confirmDlg.InitializeRoomSelection, New GroupConfirmDialog.InitializeRoomSelectionEventHandler(AddressOf OnInitializeRoomSelection)

                Dim defaultSummary As String
                defaultSummary = Me.CreateDefaultSummary()

                Dim duplicateNumber As Integer = 0
                Dim maxNumber As Integer = 0
                Dim g As Group
                ' The proposed number is that of the first group with the same default summary, or
                ' one more than the highest number if none matches; numbers 1, 2 and 3 with no
                ' match give 4.
                For Each g In _activeUnitDocument.Groups  '最大数
                    If g.ArrangedGroupNumber > maxNumber Then maxNumber = g.ArrangedGroupNumber
                    If g.Summary = defaultSummary Then
                        duplicateNumber = g.ArrangedGroupNumber
                        Exit For
                    End If
                Next
                If duplicateNumber = 0 Then
                    duplicateNumber = maxNumber + 1
                End If
                confirmDlg.GroupNumber = duplicateNumber
                confirmDlg.DiagramDrawingEditer.ActiveItem = Nothing
                confirmDlg.Summary = Me.CreateDefaultSummary
                confirmDlg.PlanTypeName = Me._typeComboBox.SelectedItem.ToString
                confirmDlg.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString)

                If confirmDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' Active-group change events are suppressed while the new group is created and
                    ' activated, and enabled again at the end.
                    Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True
                    Dim newGroup As Group
                    newGroup = Me._activeUnitDocument.Groups.Add
                    newGroup.Activate()
                    newGroup.Summary = confirmDlg.Summary
                    ''グルーピング実行
                    Call RefreshGrouping(newGroup)

                    Dim rooms() As DiagramRoom
                    rooms = Me._document.DiagramRoot.Rooms.ToValidUnits(confirmDlg.DiagramDrawingEditer.SelectedItems)
                    newGroup.AddRooms(rooms, True)

                    'すでに登録されているグループの既存住戸からの削除
                    Dim group As Group
                    ' The selected units are removed from every other group, so each unit belongs
                    ' to one group at most.
                    For Each group In Me._activeUnitDocument.Groups
                        If group IsNot newGroup Then
                            Dim room As DiagramRoom
                            For Each room In rooms
                                If group.UnitList.Contains(room) Then
                                    group.UnitList.Remove(room)
                                End If

                            Next
                        End If

                    Next

                    ' StorePage writes to DestGroup, so it must point at the new group before the
                    ' store, and the store must run before ResetPage clears the sheets.
                    Me._activeUnitDocument.DestGroup = newGroup

                    'グルーピング実行
                    Call RefreshGrouping()
                    'DB更新イベント
                    Me.StorePage()
                    'グループリストの再作成
                    Me.ContainerForm.RefreshGroupList()
                    'ページリセット
                    Me.ResetPage()
                    ' After the page reset no group is active, so the page is ready for the next
                    ' new entry.
                    Me._activeUnitDocument.ActiveGroup = Nothing

                    Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = False

                End If

                RemoveHandler confirmDlg.OkButton_Clicked, New GroupConfirmDialog.OkButton_ClickedEventHandler(AddressOf OnGroupConfirmDialog_OKButtonClicked)
                RemoveHandler confirmDlg.InitializeRoomSelection, New GroupConfirmDialog.InitializeRoomSelectionEventHandler(AddressOf OnInitializeRoomSelection)

                confirmDlg.Dispose()

            Case EditModeKeys.設計内容の変更
                '住戸追加、削除、置き換え(上書きはない）
                Dim confirmDlg As New GroupConfirmDialog(Me._root, GroupConfirmDialogModeKeys.上書き保存)
                AddHandler confirmDlg.OkButton_Clicked, New GroupConfirmDialog.OkButton_ClickedEventHandler(AddressOf OnGroupConfirmDialog_OKButtonClicked)
                AddHandler confirmDlg.InitializeRoomSelection, New GroupConfirmDialog.InitializeRoomSelectionEventHandler(AddressOf OnInitializeRoomSelection)

                Dim defaultSummary As String
                defaultSummary = Me.CreateDefaultSummary()
                Dim duplicateNumber As Integer
                ' Keeps the active group's number unless it has none or its content has changed.
                ' In that case another group with the same default summary lends its number, and
                ' if none exists the active group's number is kept.
                duplicateNumber = Me._activeUnitDocument.ActiveGroup.ArrangedGroupNumber
                If duplicateNumber = 0 OrElse (defaultSummary <> Me._activeUnitDocument.ActiveGroup.Summary) Then
                    '前回入力時の内容から変更があったら、まずは同じサマリーを作成するグループを探す
                    Dim g As Group
                    For Each g In Me._activeUnitDocument.Groups
                        If g IsNot Me._activeUnitDocument.ActiveGroup AndAlso g.Summary = defaultSummary Then
                            duplicateNumber = g.ArrangedGroupNumber
                            Exit For
                        End If
                    Next
                End If

                confirmDlg.GroupNumber = duplicateNumber
                ' A summary the user has changed is shown as it is. Otherwise a fresh default
                ' summary is shown, or the existing text if the default comes out empty.
                If Me._summaryTextBox.Text <> Me._activeUnitDocument.ActiveGroup.Summary Then
                    'ユーザーがサマリを変更した場合、とりあえずFormに表示する。
                    confirmDlg.Summary = Me._summaryTextBox.Text
                Else
                    'ユーザーがサマリを変更していなくて内容を変えていたら自動サマリーを作成する。
                    Dim newDefaultSummary As String = Me.CreateDefaultSummary
                    If newDefaultSummary.Length > 0 Then
                        confirmDlg.Summary = newDefaultSummary
                    Else
                        confirmDlg.Summary = Me._summaryTextBox.Text
                    End If
                End If
                confirmDlg.PreviousSummary = Me._activeUnitDocument.ActiveGroup.Summary
                confirmDlg.PlanTypeName = Me._typeComboBox.SelectedItem.ToString
                confirmDlg.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString)

                If confirmDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    '移動先グループの変更
                    Dim reasonType As Short
                    reasonType = 0

                    ' The reason type is 0 when there is no receipt number, 1 when there is one
                    ' and a modify reason was chosen, and 10 when there is one but no reason. With
                    ' 10 nothing is applied even though the dialog returned OK.
                    If Me._document.Properties.ReceiptNumber.Length > 0 Then
                        If confirmDlg.ModifyReason <> GroupModifyReasonKeys.None Then
                            reasonType = 1
                        Else
                            reasonType = 10
                        End If
                    End If

                    If reasonType = 0 OrElse reasonType = 1 Then
                        If reasonType = 1 Then
                            ' With reason type 1, the chosen reason and its free text are recorded
                            ' on the active group before the update.
                            Dim mrs As GroupModifyReason = Me._activeUnitDocument.ActiveGroup.ModifyReasons.Add
                            mrs.ModifyReason = confirmDlg.ModifyReason
                            mrs.OtherText = confirmDlg.ModifyReasonOtherText
                        End If

                        Me._activeUnitDocument.ActiveGroup.Summary = confirmDlg.Summary

                        Dim rooms() As DiagramRoom
                        rooms = _document.DiagramRoot.Rooms.ToValidUnits(confirmDlg.DiagramDrawingEditer.SelectedItems)
                        Me._activeUnitDocument.ActiveGroup.AddRooms(rooms, True)
                        '選択された部屋にほかのグループがすでに存在していれば削除する
                        Dim dg As Group
                        ' As in new registration, units now assigned to the active group are
                        ' removed from all other groups.
                        For Each dg In Me._activeUnitDocument.Groups
                            If dg IsNot Me._activeUnitDocument.ActiveGroup Then
                                Dim room As DiagramRoom
                                For Each room In rooms
                                    If dg.UnitList.Contains(room) Then
                                        dg.UnitList.Remove(room)
                                    End If

                                Next
                            End If
                        Next

                        ' The active group becomes the store target, and it is regrouped before
                        ' StorePage runs.
                        Me._activeUnitDocument.DestGroup = Me._activeUnitDocument.ActiveGroup
                        '上記2つを実行後の再グルーピング
                        Call RefreshGrouping()
                        'DB更新イベント
                        Me.StorePage()
                        'グループコンボボックスの再作成
                        Me.RefreshGroupComboBox()
                        'グループリストの再作成
                        Me.ContainerForm.RefreshGroupList()
                        'ページのグルーピング実行外（設定内容の記憶)の処理（サマリー,図面箇所移動）
                        Me.SaveControlValues()
                    End If

                End If

                RemoveHandler confirmDlg.OkButton_Clicked, New GroupConfirmDialog.OkButton_ClickedEventHandler(AddressOf OnGroupConfirmDialog_OKButtonClicked)
                RemoveHandler confirmDlg.InitializeRoomSelection, New GroupConfirmDialog.InitializeRoomSelectionEventHandler(AddressOf OnInitializeRoomSelection)

                confirmDlg.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub RemoveButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' After the base removes the group, the numbers are recomputed and both the group combo
        ' and the group list are rebuilt.
        MyBase.RemoveButtonClickEvent(sender, e)

        'グルーピング実行
        Call RefreshGrouping()

        '削除したグループが混じったコンボボックス（リスト)の再表示(2008/11)
        Call RefreshGroupComboBox()
        Call Me.ContainerForm.RefreshGroupList()
    End Sub

    Protected Overrides Sub BeforeEditModeChange(ByVal newEditMode As EditModeKeys, Optional ByRef cancel As Boolean = False)
        ' Work is done only for a real mode change. Layout is suspended and the type combo
        ' disabled; AfterEditModeChange enables it again only for new input.
        If EditMode <> newEditMode Then

            Me._workAreaPanel.SuspendLayout()
            Me._typeComboBox.Enabled = False '一旦disable.AfterEditModeChangeでenableにする
            Me._typeInputMessageLabel.Hide()
            Me._allowChangePlanTypeCheckBox.Show()
        End If
    End Sub

    Protected Overrides Sub AfterEditModeChange()
        MyBase.AfterEditModeChange()
        Me._workAreaPanel.ResumeLayout(True)
        If Me.EditMode = EditModeKeys.設計内容の入力 Then
            ' In new-input mode the type combo is always editable. In other modes it becomes
            ' editable only through the allow-change check box.
            Me._typeComboBox.Enabled = True
            Me._allowChangePlanTypeCheckBox.Hide()
            Me._typeInputMessageLabel.Show()
        End If
    End Sub

    Private Sub RefreshOpeningArea(ByVal row As Integer)
        With Me._mainSheet
            Dim bb As Boolean = .Redraw
            .Redraw = False
            Dim area As Decimal
            ' Empty cells convert to zero. A count defaults to 1 when width or height is positive
            ' and the count cell is empty.
            Dim val1 As Decimal = CDec(.Item(ColumnKeys.幅, row).Value)
            Dim val2 As Decimal = CDec(.Item(ColumnKeys.高さ, row).Value)
            If val1 > 0 Or val2 > 0 Then
                If .Item(ColumnKeys.個数, row).Value Is Nothing Then
                    .Item(ColumnKeys.個数, row).Value = 1
                End If
            End If
            Dim rate As Decimal = CType(.Item(ColumnKeys.個数, row).Value, Decimal)
            ' Area is width times height times count, truncated to two decimals: 1.695 x 1.2 x 2 =
            ' 4.068 becomes 4.06.
            area = Math.Truncate(val1 * val2 * rate * 100) / 100

            ' Written as formatted text such as "1,234.50"; StorePage stores this text.
            .Item(ColumnKeys.開口面積, row).Text = area.ToString("#,##0.00")

            .Redraw = bb
        End With
    End Sub

#End Region

#Region " イベント "

    ''' <summary>
    ''' シートのセル通知イベント(1024行以降のRowCountイベントを含む)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _mainSheet.CellNotify
        ' Only opening-code cells in list mode Use and room-name cells are handled here; all other
        ' notifications are ignored.
        If e.Position.Column = ColumnKeys.開口符号 Then
            If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
                Select Case e.Name
                    ' For the two notification kinds handled here, the entered code is looked up
                    ' among the document's openings and its width and height are copied into the
                    ' row.
                    Case CType(9, CellNotifyEvents), CType(0, CellNotifyEvents)
                        '開口符号の変更が確定した場合、参照値を反映させる、なければ空欄
                        Dim editer As ComboBoxEditor
                        editer = DirectCast(Me._mainSheet.ActiveCell.Editor, ComboBoxEditor)
                        Dim val As String
                        val = Me._mainSheet.ActiveCell.Text
                        Dim isApply As Boolean = False
                        For Each opening As DocumentObjects.Opening In Me._document.Openings
                            If opening.SpecSymbol = val Then
                                Dim initializeMode As Boolean = Me._pageInitializing
                                ' The flag is set while the dimensions are written, so the
                                ' ValueChanged handler does not recompute for each one; the area
                                ' is then recomputed once.
                                Me._pageInitializing = True
                                Me._mainSheet.Item(ColumnKeys.幅, e.Position.Row).Value = opening.Width
                                Me._mainSheet.Item(ColumnKeys.高さ, e.Position.Row).Value = opening.Height
                                Me._pageInitializing = initializeMode
                                Me.RefreshOpeningArea(e.Position.Row)
                                isApply = True
                                Exit For
                            End If
                        Next
                        ' An unknown code clears width, height and count instead of writing zeros.
                        If isApply = False Then
                            'なにもひっかからない場合は0で上書きはできないため
                            Me._mainSheet.Item(ColumnKeys.幅, e.Position.Row).Value = Nothing
                            Me._mainSheet.Item(ColumnKeys.高さ, e.Position.Row).Value = Nothing
                            Me._mainSheet.Item(ColumnKeys.個数, e.Position.Row).Value = Nothing
                        End If
                End Select
            End If
        ElseIf e.Position.Column = ColumnKeys.室名 Then
            '室名変更(2008/11/追加)
            Select Case e.Name
                Case CType(0, CellNotifyEvents)
                    ' The room enable state is refreshed only once the cell has left edit mode.
                    If Me._mainSheet.EditState = False Then
                        Me.RefreshRoomEnableState()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' シートフォーカス取得イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainSheet_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.GotFocus
        ' Mode 2 is set when Shift+Tab leaves the first result row. Focus then lands on the height
        ' cell of the last main-sheet row, and the mode is reset to zero.
        If _initializeMainSheetCellPositionMode <> Nothing Then
            If _initializeMainSheetCellPositionMode = 2 Then


                Me._mainSheet.ActivePosition = New Position(ColumnKeys.高さ, Me._mainSheet.Rows.Count - 1)

            End If

            _initializeMainSheetCellPositionMode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' シートのキーダウンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _mainSheet.KeyDown
        If e.KeyCode = Keys.Tab Then
            ' Tab from the height column or a later column of the last row moves to the result
            ' sheet. Shift+Tab from the room-name cell of the first row moves to the type combo.
            If Not e.Shift And Me._mainSheet.ActivePosition.Row = Me._mainSheet.Rows.Count - 1 Then
                If Me._mainSheet.ActivePosition.Column >= ColumnKeys.高さ Then
                    Me._resultSheet.Focus()
                    Return
                End If

            ElseIf e.Shift And Me._mainSheet.ActivePosition.Row = 0 Then
                If Me._mainSheet.ActivePosition.Column = ColumnKeys.室名 Then
                    Me._typeComboBox.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' シートのマウスエンターイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainSheet_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.MouseEnter

    End Sub

    ''' <summary>
    ''' 使用不可処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshRoomEnableState()
        ' Skipped during a paste; OnSheetCellPasted calls it once the paste is done.
        If Me._rowPasting = True Then Return
        With Me._mainSheet
            Dim roomName As String
            Dim i As Integer
            Dim roomList As New List(Of String)
            For i = 0 To .Rows.Count - 1
                roomName = .Item(ColumnKeys.室名, i).Text
                ' While a room-name cell is being edited, its current text is used, so a name not
                ' yet committed already counts.
                If i = .ActivePosition.Row And .ActivePosition.Column = ColumnKeys.室名 Then
                    roomName = .ActiveCell.Text
                End If
                If roomName.Length > 0 Then
                    ' Only the first row with a given room name keeps its floor-area cell enabled.
                    ' Later rows with the same name are disabled.
                    If roomList.Contains(roomName) = False Then
                        roomList.Add(roomName)
                        .Item(ColumnKeys.居室面積, i).Enabled = True
                        Dim ind As Integer = i
                        Dim dat As Decimal = Decimal.Zero
                        Dim j As Integer
                        For j = 0 To .Rows.Count - 1
                            If j <> i Then
                                Dim check As String = .Item(ColumnKeys.室名, j).Text
                                If j = .ActivePosition.Row And .ActivePosition.Column = ColumnKeys.室名 Then
                                    check = .ActiveCell.Text
                                End If
                                ' Any positive floor area found in another row with the same name
                                ' is cleared there. If the first row's area is zero, the last such
                                ' value moves to the first row: "洋室" with no area in row 0 and 8.5
                                ' in row 2 gives row 0 8.5 and row 2 blank and disabled.
                                If check = roomName AndAlso CDec(.Item(ColumnKeys.居室面積, j).Value) > Decimal.Zero Then
                                    dat = CDec(.Item(ColumnKeys.居室面積, j).Value)
                                    ind = j
                                    .Item(ColumnKeys.居室面積, j).Text = ""
                                End If
                            End If
                        Next
                        If ind <> i Then
                            If ConvertValue.ToDecimal(.Item(ColumnKeys.居室面積, i).Text) = Decimal.Zero Then
                                .Item(ColumnKeys.居室面積, i).Value = dat
                            End If
                        End If
                    Else
                        .Item(ColumnKeys.居室面積, i).Enabled = False
                    End If
                Else
                    ' Rows with no room name keep their floor-area cell enabled.
                    .Item(ColumnKeys.居室面積, i).Enabled = True
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' シート値変更イベント静的処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>初期読込後のみに開口符号の値を変更させるような処理</remarks>
    Private Sub _mainSheet_ValueChanging(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangingEventArgs) Handles _mainSheet.ValueChanging
        ' Ignored during a reset, a load or a paste, so values written by code are never rejected.
        If Me._pageResetting = True Then Return
        If Me._pageInitializing = True Then Return
        If Me._rowPasting = True Then Return

        If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
            Select Case e.Position.Column
                Case ColumnKeys.開口符号
                    '開口符号または幅or高さ変更の場合
                    Dim isApply As Boolean = False
                    ' In list mode Use, a non-empty code that matches no opening's SpecSymbol
                    ' cancels the change; clearing the code is allowed.
                    If Me._mainSheet.ActiveCell.Text <> "" Then
                        For Each opening As DocumentObjects.Opening In Me._root.ActiveDocument.Openings
                            If Me._mainSheet.ActiveCell.Text = opening.SpecSymbol Then
                                'もともと設定されている開口符号のみ認める
                                isApply = True
                                Exit For
                            End If
                        Next
                        If isApply = False Then
                            e.Cancel = True
                        End If
                    End If
            End Select
        End If
        ' A room-name change refreshes the enable state here, before the value is committed.
        Select Case e.Position.Column
            Case ColumnKeys.室名
                '室名変更(2008/11/追加)
                Call Me.RefreshRoomEnableState()
        End Select

    End Sub

    ''' <summary>
    ''' シート値変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _mainSheet_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _mainSheet.ValueChanged
        ' Ignored during a reset, a load or a paste; those paths recompute once at the end.
        If Me._pageResetting = True Then Return
        If Me._pageInitializing = True Then Return
        If Me._rowPasting = True Then Return

        Select Case e.Position.Column
            ' Room-name changes are handled in ValueChanging and CellNotify, so nothing is done
            ' here.
            Case ColumnKeys.室名
                '室名変更(2008/11/追加)
                'Diableの変更が確定した時点で行う処理が必要(ValueChangedではダメ）
            Case ColumnKeys.方位
                '方位は変更は再計算にかかわる（面積ではない）
                RefreshResult()
            ' Width, height or count changes recompute the row's area first, because RefreshResult
            ' sums the area column.
            Case ColumnKeys.幅, ColumnKeys.高さ, ColumnKeys.個数
                RefreshOpeningArea(e.Position.Row)
                RefreshResult()
            Case ColumnKeys.居室面積, ColumnKeys.開口面積
                '面積変更(但し現時点ではプロパティ面積のみで変化しないためここにはこない)

                RefreshResult()
            ' A committed opening code copies its width and height from the matching opening, with
            ' the load flag set around the writes, and then recomputes once.
            Case ColumnKeys.開口符号
                If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
                    Dim editer As ComboBoxEditor
                    editer = DirectCast(Me._mainSheet.Item(e.Position.Column, e.Position.Row).Editor, ComboBoxEditor)
                    Dim val As String
                    val = Me._mainSheet.Item(e.Position.Column, e.Position.Row).Text

                    For Each opening As DocumentObjects.Opening In Me._document.Openings
                        If opening.SpecSymbol = val Then
                            Dim initializeMode As Boolean = Me._pageInitializing
                            Me._pageInitializing = True
                            Me._mainSheet.Item(ColumnKeys.幅, e.Position.Row).Value = opening.Width
                            Me._mainSheet.Item(ColumnKeys.高さ, e.Position.Row).Value = opening.Height
                            Me._pageInitializing = initializeMode
                            Me.RefreshOpeningArea(e.Position.Row)
                            Me.RefreshResult()
                            Exit For
                        End If
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 低減値テーブルキーダウンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _resultSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _resultSheet.KeyDown
        If e.KeyCode = Keys.Tab Then
            ' Shift+Tab on the first result row sets mode 2 before focusing the main sheet; its
            ' GotFocus handler then places the cursor. Tab on the last row moves to the register
            ' button.
            If Me._resultSheet.ActivePosition.Row = 0 And e.Shift Then

                Me._initializeMainSheetCellPositionMode = 2
                Me._mainSheet.Focus()
            ElseIf Me._resultSheet.ActivePosition.Row = Me._resultSheet.Rows.Count - 1 And e.Shift = False Then
                Me.RegistButton.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' 低減値テーブルマウスエンターイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _resultSheet_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _resultSheet.MouseEnter

    End Sub

    ''' <summary>
    ''' 低減値の任意入力イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _resultSheet_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _resultSheet.ValueChanged
        ' Only edits to the reduction column trigger a recalculation. SetDefaultDecreaseValues
        ' writes that column with the load flag set, so RefreshResult returns at once for those
        ' writes.
        If e.Position.Column = ResultSheetColumnKeys.低減値 Then
            Me.RefreshResult()

        End If

    End Sub

    ''' <summary>
    ''' パネルハイト調整
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _workAreaPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        'サイズがもとのサイズをこえることがあるため強制
        Me._workAreaPanel.Height = Me._baseWorkAreaPanel.Height

        ' The sender is the base panel, because the handler is attached to its Resize event.
        Dim panel As System.Windows.Forms.Panel
        panel = DirectCast(sender, System.Windows.Forms.Panel)
        panel.VerticalScroll.Value = 0

        '結果シート下余白の計算
        Dim bottomPos As New Point(Me._resultSheet.Left, panel.Height - Me._resultSheet.Height - _resultMessageLabel2.Height * 3)

        '計算結果ラベルとシートの位置の決定
        Dim titleLabelPosition As New Point(Me._resultTitleLabel.Left, bottomPos.Y - _resultTitleLabel.Height - Me._resultTitleLabel.Margin.Bottom - Me._resultSheet.Margin.Top)

        ' GH is where the totals row starts: the space left above the result title once the totals
        ' row and the margins are taken off.
        Dim GH As Integer = titleLabelPosition.Y - Me._resultTitleLabel.Margin.Top - Me._mainTotalSheet.Margin.Bottom - Me._mainTotalSheet.Height
        Dim mainSheetMinSize As Integer
        Dim tempMinSize As Integer
        '設計内容詳細タイトルシートにすっかり出るまでに必要なＧＨ
        '最低限必要なＧＨがあるか確認
        mainSheetMinSize = Me._mainSheet.Top

        tempMinSize = Me._mainSheet.ColumnHeaders(0).Size.Height
        ' The main sheet may not shrink below its header plus one row plus 2 pixels.
        mainSheetMinSize = mainSheetMinSize + tempMinSize + Me._mainSheet.Rows(0).Height + 2
        'その上でサイズ決定
        If GH > Me._mainSheet.Top + 268 Then
            GH = Me._mainSheet.Top + 268
        ElseIf GH < mainSheetMinSize Then
            GH = mainSheetMinSize
        End If

        Me._mainSheet.Size = New Size(Me._mainSheet.Width, GH - Me._mainSheet.Top)

        ' The totals row starts one pixel above the main sheet's bottom edge, so the two sheets
        ' share a border line.
        Me._mainTotalSheet.Location = New Point(Me._mainTotalSheet.Left, GH - 1)
        Me._resultTitleLabel.Location = New Point(Me._resultTitleLabel.Left, Me._mainTotalSheet.Bottom + Me._mainTotalSheet.Margin.Bottom + Me._resultTitleLabel.Margin.Top)
        Me._resultMessageLabel.Location = New Point(Me._resultMessageLabel.Left, Me._resultTitleLabel.Top)
        Me._resultSheet.Location = New Point(Me._resultSheet.Left, Me._resultTitleLabel.Bottom + Me._resultTitleLabel.Margin.Bottom + Me._resultSheet.Margin.Top)
        Me._resultMessageLabel2.Location = New Point(Me._resultMessageLabel2.Left, Me._resultSheet.Bottom + Me._resultSheet.Margin.Bottom + Me._resultMessageLabel2.Margin.Top)

        '2015/03/26
        _groupingResultGroupBox.Top = _resultMessageLabel.Top
        ' The construction label and the reduction labels are stacked under the grouping result
        ' box, with gaps of 8 and 5 pixels.
        _constructionLabel.Top = _groupingResultGroupBox.Bottom + 8
        _reductionValueLabel.Top = Me._constructionLabel.Bottom + 5
        _reductionLabel.Top = Me._constructionLabel.Bottom + 5
        _reductionChangeLabel.Top = _reductionValueLabel.Bottom + 5


    End Sub

    ''' <summary>
    ''' 開口リスト登録ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub RegistOpeningsButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dialog is offered only in list modes Use and Free.
        If Me._root.ActiveDocument.Properties.UseOpenSectionListMode <> DocumentObjects.UseOpenSectionListKeys.Use AndAlso _
            Me._root.ActiveDocument.Properties.UseOpenSectionListMode <> DocumentObjects.UseOpenSectionListKeys.Free Then Return
        Dim dlg As New Belsara.DialogObjects.RegistOpeningDialog(Me._root)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshOpeningList()
            Me._document.UnitLightEnvironment.Recalc(False)
            ' The reset flag keeps the width and height writes from triggering recalculation. Each
            ' row whose code still matches gets the new dimensions with three decimals, and the
            ' results are recomputed once afterwards.
            Me._pageResetting = True
            Dim i As Integer
            Dim openingName As String
            For i = 0 To Me._mainSheet.Rows.Count - 1
                openingName = Me._mainSheet.Item(3, i).Text
                If openingName.Length > 0 Then
                    For Each open As DocumentObjects.Opening In Me._document.Openings
                        If open.SpecSymbol = openingName Then
                            Me._mainSheet.Item(4, i).Text = open.Width.ToString("0.000")
                            Me._mainSheet.Item(5, i).Text = open.Height.ToString("0.000")
                            Me.RefreshOpeningArea(i)
                            Exit For
                        End If
                    Next
                End If
            Next
            Me._pageResetting = False
            Me.RefreshResult()

        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' 居室名登録ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub RegistRoomNameButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dlg As New RegistRoomNameDialog(Me._root)
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            ' A reload is needed only after OK, because RefreshRoomList rereads the common file.
            RefreshRoomList()
        End If
    End Sub

    ''' <summary>
    ''' 低減値設定ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DecreaseValueSttingsButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dlg As New Belsara.DialogObjects.InputDecreaseValueDialog(Me._root)
        dlg.DecreaseValue = Me._document.UnitLightEnvironment.DefaultDecreaseValue
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The new default is always stored and shown. Applying it to existing designs is a
            ' separate question that the user can decline.
            Me._document.UnitLightEnvironment.DefaultDecreaseValue = dlg.DecreaseValue
            Me._reductionLabel.Text = dlg.DecreaseValue.ToString & " %"
            Dim msg As String
            msg = "入力した低減値の初期値 ( " & Me._document.UnitLightEnvironment.DefaultDecreaseValue.ToString & "% ) を、" & vbCrLf & "全ての設計内容に反映しますか?"
            If MessageBox.Show(msg, _
                Application.ProductName, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' Yes writes the default into this page's result sheet, then into all seven
                ' reduction keys of every other group by switching DestGroup in turn.
                Call Me.SetDefaultDecreaseValues()

                '内部保存
                Dim oneGroup As Group
                oneGroup = Me._document.UnitLightEnvironment.DestGroup
                Dim g As Group
                For Each g In Me._document.UnitLightEnvironment.Groups
                    ' The current group is skipped here; its new reductions are only in the sheet
                    ' until StorePage writes them.
                    If g IsNot oneGroup Then
                        Me._document.UnitLightEnvironment.DestGroup = g
                        With Me._document.UnitLightEnvironment

                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_初期値, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_単純開口率, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_方位別開口比_真上, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_方位別開口比_西, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_方位別開口比_東, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_方位別開口比_南, dlg.DecreaseValue.ToString)
                            .SetValue(DocumentUnitLightEnvironmentKeys.低減値_方位別開口比_北, dlg.DecreaseValue.ToString)

                        End With
                    End If
                Next
                ' DestGroup is put back before the recalculation and the list refresh, so later
                ' stores still target the page's own group.
                Me._document.UnitLightEnvironment.DestGroup = oneGroup
                Me._document.UnitLightEnvironment.Recalc(False)
                Me.ContainerForm.RefreshGroupList()

                Me.RefreshResult()
            End If

        End If

    End Sub

    ''' <summary>
    ''' 開口リスト使用ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub UseOpenSectionListButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' In Use or NotUse mode the user is warned that switching clears the entered codes and
        ' sizes, with No as the default; in other modes the dialog opens directly.
        If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
            Dim msg As String = "現在開口部リストを使用しています。'使用しない' に" & vbCrLf & _
                "変更すると、入力済の開口符号及び寸法は全てクリアされます。" & vbCrLf & vbCrLf & _
                "使用の切替え設定を呼び出しますか？"

            If MessageBox.Show(msg, _
                Application.ProductName, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Warning, _
                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        ElseIf Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.NotUse Then
            Dim msg As String = "現在開口部リストを使用していません。'使用する' に" & vbCrLf & _
                "変更すると、入力済の開口符号及び寸法は全てクリアされます。" & vbCrLf & vbCrLf & _
                "使用の切替え設定を呼び出しますか？"

            If MessageBox.Show(msg, _
                Application.ProductName, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Warning, _
                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        Dim dlg As New Belsara.DialogObjects.SelectUseOpenSectionListDialog(Me._root, False)
        dlg.useMode = Me._root.ActiveDocument.Properties.UseOpenSectionListMode
        'キャンセルボタン押下時は再入力時で入るのでOKの時だけ登録
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Me._root.ActiveDocument.Properties.UseOpenSectionListMode = dlg.useMode
            Me.UseOpenSectionListModeChanged(dlg.useMode, False)
        End If
    End Sub

    ''' <summary>
    ''' 開口リスト使用選択関連
    ''' </summary>
    ''' <param name="useMode"></param>
    ''' <remarks></remarks>
    Private Sub UseOpenSectionListModeChanged(ByVal useMode As DocumentObjects.UseOpenSectionListKeys, ByVal first As Boolean, Optional ByVal modeChanged As Boolean = True)
        ' Reads the document's mode, which callers have already updated; in Free mode the editors
        ' and stored data are left as they are.
        If Me._root.ActiveDocument.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Free Then Return

        If useMode = DocumentObjects.UseOpenSectionListKeys.Use Then
            With Me._mainSheet
                ' The combo editor is installed only once, and the opening list is filled when it
                ' is. Width and height are locked because they come from the list.
                If Not TypeOf .Columns(ColumnKeys.開口符号).Editor Is ComboBoxEditor Then
                    Dim editer As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
                    editer.MaxDropDownItems = 16
                    .Columns(ColumnKeys.開口符号).Editor = editer
                    Me.RefreshOpeningList()
                End If
                .Columns(ColumnKeys.高さ).Enabled = False
                .Columns(ColumnKeys.幅).Enabled = False
            End With
        ElseIf useMode = DocumentObjects.UseOpenSectionListKeys.NotUse Then
            With Me._mainSheet
                ' Without the list, codes are typed freely, width and height become editable, and
                ' the document's opening list is emptied.
                Dim editer2 As New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor
                .Columns(ColumnKeys.開口符号).Editor = editer2
                .Columns(ColumnKeys.高さ).Enabled = True
                .Columns(ColumnKeys.幅).Enabled = True
            End With
            Me._root.ActiveDocument.Openings.Clear()
        End If
        If modeChanged Then
            '選択毎に全てのMx開口符号（国コード)をクリアする必要あり。すなわち全処理をループしての処理となる。
            '更新日：2007/8/31　更新内容：全ての設計内容に対して処理をいれる
            If useMode = DocumentObjects.UseOpenSectionListKeys.Use OrElse useMode = DocumentObjects.UseOpenSectionListKeys.NotUse Then
                'まえもって現在の設計内容を保持する必要あり
                Dim oneGroup As Group = Me._document.UnitLightEnvironment.DestGroup
                For Each group As Group In Me._document.UnitLightEnvironment.Groups
                    Me._document.UnitLightEnvironment.DestGroup = group
                    With Me._document.UnitLightEnvironment
                        Dim j As Integer = 0
                        Do
                            Dim key As DocumentUnitLightEnvironmentKeys
                            Dim key2 As DocumentUnitLightEnvironmentKeys
                            Dim key3 As DocumentUnitLightEnvironmentKeys
                            key = .GetDataKey(j, DocumentUnitLightEnvironmentKeys.開口符号)
                            key2 = .GetDataKey(j, DocumentUnitLightEnvironmentKeys.高さ)
                            key3 = .GetDataKey(j, DocumentUnitLightEnvironmentKeys.幅)
                            Dim val As String
                            val = .GetValue(key)
                            Dim isApply As Boolean = True
                            ' With first = True, a row keeps its code and sizes when its code
                            ' matches an existing opening; with first = False every row loses
                            ' them.
                            If first = True Then
                                'すべての保存内容と開口部リストの親和性が確保されている
                                'ためオリジナル開口符号が符合するデータがDBに登録されていない場合
                                'のみ削除をする。
                                For Each opening As DocumentObjects.Opening In _root.ActiveDocument.Openings
                                    If opening.SpecSymbol = val Then
                                        isApply = False
                                        Exit For
                                    End If
                                Next
                            End If

                            If isApply = True Then
                                .RemoveValue(key)
                                '幅、高さも削除（値を削除しなければならない)
                                .RemoveValue(key2)
                                .RemoveValue(key3)
                            End If
                            j = j + 1
                        Loop Until j >= 12
                    End With
                Next
                '処理終了後再度設計内容を復元
                Me._document.UnitLightEnvironment.DestGroup = oneGroup

            End If
        End If
        If Not _containerForm Is Nothing Then
            Me._containerForm.menuButtonCtrl()

        End If
        Me._document.UnitLightEnvironment.Recalc(False)
        Me.ContainerForm.RefreshGroupList()

        Me.RefreshResult()
        ' RefreshPage reloads the sheets from the document, so edits not yet stored are replaced
        ' by the stored values.
        Me.RefreshPage()


    End Sub

#Region "破棄時再表示"
    ''' <summary>
    ''' Handles both row deletion and row insertion. The room enable state, the sheet enable state
    ''' and the results are rebuilt after the rows shift.
    ''' </summary>
    Public Sub OnSheetRowDeleted(ByVal sender As Object, ByVal e As System.EventArgs)
        'シートの室名列のBack色を更新
        Me.RefreshRoomEnableState()
        Me.RefreshEnableState()
        Me.RefreshResult()
    End Sub
#End Region

    Public Sub OnSheetCellPasting(ByVal sender As Object, ByVal e As Belsara.ElTabelle.SheetCellPasteCancelEventArgs)
        ' Set for the whole paste so that ValueChanging, ValueChanged and RefreshRoomEnableState
        ' skip the pasted cells one by one.
        Me._rowPasting = True
    End Sub
    Public Sub OnSheetCellPasted(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim str As String
        Dim editer As ComboBoxEditor
        Dim open As DocumentObjects.Opening

        ' After the paste, every row with a code gets its dimensions from the matching opening in
        ' list mode Use, and its area recomputed. An unknown pasted code keeps the pasted width
        ' and height, and rows without a code keep their area.
        For i = 0 To Me._mainSheet.MaxRows - 1
            str = Me._mainSheet.Item(3, i).Text
            If str <> "" Then
                If Me._document.Properties.UseOpenSectionListMode = DocumentObjects.UseOpenSectionListKeys.Use Then
                    With Me._mainSheet
                        editer = DirectCast(.Item(3, i).Editor, ComboBoxEditor)
                        For Each open In Me._document.Openings
                            If open.SpecSymbol = str Then
                                .Item(4, i).Value = open.Width
                                .Item(5, i).Value = open.Height
                                Exit For
                            End If
                        Next
                    End With
                End If
                Me.RefreshOpeningArea(i)
            End If
        Next
        ' The flag is cleared before the single recalculation and room refresh, both of which skip
        ' while it is set.
        Me._rowPasting = False
        Me.RefreshResult()
        Me.RefreshRoomEnableState()
    End Sub

    ''' <summary>
    ''' 住戸のシート低減値のデフォルト値(3％)設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDefaultDecreaseValues()
        Dim redrawState As Boolean
        Dim init As Boolean
        With Me._resultSheet
            redrawState = .Redraw
            .Redraw = False
            init = Me._pageInitializing
            ' The load flag stops the reduction column's ValueChanged from recomputing once for
            ' each row; the caller's flag and redraw state are restored afterwards.
            Me._pageInitializing = True
            Dim index As Integer
            For index = 0 To .Rows.Count - 1
                .Item(ResultSheetColumnKeys.低減値, index).Value = Me._document.UnitLightEnvironment.DefaultDecreaseValue
            Next
            Me._pageInitializing = init
            .Redraw = redrawState

        End With
    End Sub

#End Region

#Region " セッションメソッド "
    ''' <summary>
    ''' キャンセルボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Asks for confirmation only when something was edited. New input resets to a blank page,
        ' while changing reloads the stored group.
        If Me.IsEdited AndAlso MessageBox.Show("設計内容を編集前の状態に戻します。" & vbNewLine & _
            "よろしいですか?", _
            Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        If Me.EditMode = EditModeKeys.設計内容の入力 Then
            Me.ResetPage()
            Me.SaveControlValues()
        ElseIf Me.EditMode = EditModeKeys.設計内容の変更 Then
            Me.RefreshPage()
            Me.SaveControlValues()
        End If
        Me.RefreshEnableState()
    End Sub

    Private Sub _typeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _typeComboBox.SelectedIndexChanged
        Me.RefreshEnableState()
    End Sub

    Private Sub RefreshEnableState()
        Dim enabled As Boolean
        ' Both sheets are enabled only while a plan type is selected.
        enabled = Not Me._typeComboBox.SelectedItem Is Nothing

        Me._workAreaPanel.SuspendLayout()
        Me._mainSheet.Enabled = enabled
        Me._resultSheet.Enabled = enabled
        Me._workAreaPanel.ResumeLayout(True)
    End Sub
    Private Sub UnitLightEnvironment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'タブキー処理
        Me._mainSheet.ProcessTabKey = True
        Me._resultSheet.ProcessTabKey = True
    End Sub
#End Region

#Region "フィールド"
    ''' <summary>
    ''' 0 means no position is pending and 2 means the cursor goes to the last row's height cell. It
    ''' is set by the result sheet's KeyDown and used up by the main sheet's GotFocus.
    ''' </summary>
    Private _initializeMainSheetCellPositionMode As Integer = Nothing
    ''' <summary>最大高さ</summary>
    Private _maxMainSheetHeight As Integer = 0
    ''' <summary>
    ''' Normal width of the reduction column, saved by the constructor and used to show the two
    ''' columns again after an import view.
    ''' </summary>
    Private _saveColWidth As Integer = 0
    'コピペによる低減値等処理初回入りを防ぐため
    Private _rowPasting As Boolean = False
#End Region

#Region "列挙値"
    ''' <summary>
    ''' The order matches the literal indices used elsewhere: 0 room name, 3 opening code, 4 width,
    ''' 5 height, 6 count and 7 opening area. max is the last column cleared by SetData and
    ''' ResetPage.
    ''' </summary>
    Private Enum ColumnKeys
        室名
        居室面積
        方位
        開口符号
        幅
        高さ
        個数
        開口面積
        max = 7
    End Enum

    ''' <summary>
    ''' Column 5, the display value, is read by literal index in the sound-environment check.
    ''' </summary>
    Private Enum ResultSheetColumnKeys
        方位_タイトル
        方位
        開口面積
        開口比_計算値
        低減値
        開口比_表示値
        開口比_表示値_計算結果
        max = 6
    End Enum

    ''' <summary>
    ''' 結果シートの行（方位別開口面積の配列の添字）
    ''' </summary>
    Private Enum ConstructionDirectionKind
        北
        東
        南
        西
        真上
        単純
    End Enum

    ''' <summary>
    ''' The floor-area total goes into column 1 of the single totals row, which StorePage reads back
    ''' as the living room area.
    ''' </summary>
    Private Enum TotalSheetColumnKeys
        ラベル_合計
        床面積合計
        空白
        開口面積合計
        max = 3
    End Enum

    Private Class DecreaseItem
        Private _value As Decimal = Decimal.Zero

        Public Sub New(ByVal initialValue As Decimal)
            _value = initialValue
        End Sub

        ''' <summary>
        ''' Shows a nonzero value with a percent sign, such as "3%", and zero as an empty string.
        ''' </summary>
        Public Overrides Function ToString() As String
            If _value <> Decimal.Zero Then
                Return _value.ToString & "%"
            Else
                Return ""
            End If
        End Function

        Public Property Value() As Decimal
            Get
                Return _value
            End Get
            Set(ByVal value As Decimal)
                _value = value
            End Set
        End Property
    End Class
#End Region

#Region "Pageプロパティ"
    Public Overrides Property EditMode() As EditModeKeys
        Get
            Return MyBase.EditMode

        End Get
        Set(ByVal Value As EditModeKeys)
            ' Whatever the base setter changes, the summary box is read-only again after every
            ' mode change.
            MyBase.EditMode = Value
            '上書きモードでのグループ名編集不可対応　
            Me._summaryTextBox.ReadOnly = True
        End Set
    End Property
#End Region

#Region "Pageメソッド"

    Protected Overrides Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' An index below zero means there is no item to draw.
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim group As Belsara.DocumentObjects.Group = CType(Me._groupComboBox.Items(e.Index), Belsara.DocumentObjects.Group)
        Dim groupNumberLabelBound As Integer = 50
        '開き室(反映色)コンボのDrawItem処理
        Dim groupBackColor As Color = System.Drawing.SystemColors.Window
        ' Only numbers from 1 to the size of the colour table get a colour; others keep the window
        ' colour.
        If group.ArrangedGroupNumber > 0 And group.ArrangedGroupNumber <= Me._document.Root.AppConfig.GroupColorInformations.Count Then
            groupBackColor = Me._document.Root.AppConfig.GroupColorInformations(group.ArrangedGroupNumber).DisplayColor
        End If
        Dim boundRect As Rectangle = e.Bounds
        ' The number box is 50 pixels wide, and the list position plus one is centred in it: a
        ' 14-pixel-wide string starts (50 - 14) \ 2 = 18 pixels in.
        boundRect.Width = groupNumberLabelBound - 1
        boundRect.Height = boundRect.Height - 3
        boundRect.Y = boundRect.Y + 1

        e.DrawBackground()
        Using br As New SolidBrush(groupBackColor)
            e.Graphics.FillRectangle(br, boundRect)
            e.Graphics.DrawRectangle(Pens.Black, boundRect)
            '文字表示処理
            Dim str As String = (group.IndexOf + 1).ToString
            Dim strSize As SizeF = e.Graphics.MeasureString(str, Me._groupComboBox.Font)
            e.Graphics.DrawString(str, _
                          Me._groupComboBox.Font, _
                          If(ZALLALORConstants.IsDark(groupBackColor), _
                             System.Drawing.SystemBrushes.HighlightText, _
                             System.Drawing.SystemBrushes.ControlText), _
                          e.Bounds.Left + (groupNumberLabelBound - CLng(strSize.Width)) \ 2, _
                          e.Bounds.Top + (e.Bounds.Height - CLng(strSize.Height)) \ 2 + 1)

            ' The type name is drawn only in the drop-down list, not in the closed edit part, and
            ' only when the group stores one.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                If group.DataDictionary.ContainsKey(CInt(DocumentUnitLightEnvironmentKeys.タイプ名)) Then
                    Dim gateStr As String = group.DataDictionary.Item(DocumentUnitLightEnvironmentKeys.タイプ名)
                    e.Graphics.DrawString(gateStr, _
                                          Me._groupComboBox.Font, _
                                          If((CInt(e.State) And DrawItemState.Selected) > 0, _
                                             System.Drawing.SystemBrushes.HighlightText, _
                                             System.Drawing.SystemBrushes.ControlText), _
                                          e.Bounds.X + groupNumberLabelBound + 2, _
                                          e.Bounds.Top + (e.Bounds.Height - CLng(strSize.Height)) \ 2 + 1)
                    ' While the list is open, the right half from the middle of the item is
                    ' repainted and the group summary drawn over it, using the selection colours
                    ' for the selected item.
                    If CType(sender, ComboBox).DroppedDown Then
                        Dim groupBracketLeft As Integer = e.Bounds.X + (e.Bounds.Width - groupNumberLabelBound) \ 2
                        Dim boundRect2 As New Rectangle(groupBracketLeft, e.Bounds.Y, e.Bounds.Width - groupBracketLeft, e.Bounds.Height)
                        e.Graphics.FillRectangle(If((CInt(e.State) And DrawItemState.Selected) > 0, _
                                                 System.Drawing.SystemBrushes.Highlight, _
                                                 System.Drawing.SystemBrushes.Window), boundRect2)
                        e.Graphics.DrawString(group.Summary, _
                                              Me._groupComboBox.Font, _
                                              If((CInt(e.State) And DrawItemState.Selected) > 0, _
                                                 System.Drawing.SystemBrushes.HighlightText, _
                                                 System.Drawing.SystemBrushes.ControlText), _
                                              groupBracketLeft, _
                                              boundRect2.Top + (boundRect2.Height - CLng(strSize.Height)) \ 2 + 1)
                    End If
                End If
            End If
        End Using
    End Sub


#End Region

    Private Sub _allowChangePlanTypeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _allowChangePlanTypeCheckBox.CheckedChanged
        ' The check box alone decides whether the type combo can be edited outside new-input mode.
        If Me._allowChangePlanTypeCheckBox.Checked = True Then
            Me._typeComboBox.Enabled = True
        Else
            Me._typeComboBox.Enabled = False
        End If
    End Sub


End Class
End Namespace
