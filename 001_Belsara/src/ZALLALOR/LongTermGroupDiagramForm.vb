' Shows a room diagram beside a list of groups, coloring each room's drawing items by group
' through DiagramDrawingStyle objects held by a DiagramDrawingEditer. RefreshGroupList does the
' central rebuild: on its first call with an active document it creates the editor, then rebuilds
' every style from the active or activating work page, then rebuilds the list view, toolbar state
' and sort button. The form either docks into the container control given at construction or
' floats as an owned tool window, and it hides instead of closing when the user closes it. Each
' toolbar item carries a Command object in its Tag, and InitializeToolStrip wires every item so
' that using it runs that command and refreshes all item states. Selecting a room in the diagram
' grid selects that room's group through the active LongTermContainer.
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects
Imports Belsara.DialogObjects

Namespace ZALLALOR
Public Class LongTermGroupDiagramForm
    ''' <summary>
    ''' The order here matters. RefreshGroupList runs before InitializeToolStrip, so when a document
    ''' is already active the editor exists by the time the zoom and select-all commands are built
    ''' around it. During this first call RefreshGroupList skips its toolbar refresh because
    ''' _toolStripItems is still Nothing.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal container As Control)
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        _root = root
        ' Docking later makes this control the form's Parent.
        _targetContainer = container

        ' Strongルームのリスト
        _strongAppearanceRooms = New List(Of DiagramRoom)

        '----- ツールストリップを設定 -----
        _diagramToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ' Each tool strip gets its own renderer and color table instance.
        _diagramToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())

        _groupingToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _groupingToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())

        '----- グループ一覧の初期設定 -----
        _dummyImageList = New ImageList()
        ' This image list stays empty. It is assigned only so that the list view rows are at least
        ' 16 pixels high.
        _dummyImageList.ImageSize = New Size(16, 16)

        _groupListView.SmallImageList = _dummyImageList

        '----- ヘッダーの色設定 -----
        _titleLabel.ForeColor = _root.AppConfig.EnvironmentColors.HeaderLabelFore

        ' The foreground color comes from configuration, but the background is fixed to
        ' DarkOrange.
        _titleLabel.BackColor = Color.DarkOrange

        RefreshGroupList()

        '----- ツールストリップを初期化 -----
        InitializeToolStrip()

        '----- 初期状態のコマンドを更新 -----
        Command.RefreshToolStripItems(_toolStripItems)

    End Sub

    ''' <summary>
    ''' Holds Nothing until RefreshGroupList has run while a document is active.
    ''' </summary>
    Public ReadOnly Property DiagramDrawingEditer() As DiagramDrawingEditer
        Get
            Return _diagramDrawingEditer
        End Get
    End Property

    Public Event AddGroupButton_Clicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
    Public Event FormDocked()
    Public Event FormFloated()
    ''' <summary>
    ''' Raised from FormClosing when the user closes the form, which hides it instead of disposing
    ''' it.
    ''' </summary>
    Public Event FormHide()     ' グルーピング画面でHideされたときに呼ばれる

    'ツールストリップアイテム
    Private _toolStripItems As List(Of ToolStripItem) = Nothing
    ''' <summary>
    ''' The control Docking makes this form's Parent. The form fills it while docked.
    ''' </summary>
    Private _targetContainer As Control = Nothing

    ' ViewModel
    Private _root As Root = Nothing

    ''' <summary>
    ''' Binds a Command to each toolbar item through its Tag. The zoom and select-all commands
    ''' capture the editor reference as it is at this moment, so if the editor is still Nothing they
    ''' receive Nothing.
    ''' </summary>
    Protected Sub InitializeToolStrip()
        _zoomComboBox.Tag = New DiagramZoomCommand(Nothing, Nothing, _diagramDrawingEditer)
        _zoomInButton.Tag = New DiagramZoomInCommand(Nothing, Nothing, _diagramDrawingEditer)
        _zoomOutButton.Tag = New DiagramZoomOutCommand(Nothing, Nothing, _diagramDrawingEditer)

        ' 全住戸選択
        _allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, _root.ActiveDocument.DiagramRoot, _diagramDrawingEditer)

        '----- ツールストリップのアイテムを全て取得 -----
        _toolStripItems = Command.GetToolStripItems(Me)
        ' Handlers are chosen by item type. Buttons and menu items run the command's Click, and
        ' combo boxes forward their selection change.
        For Each item As ToolStripItem In _toolStripItems
            Dim toolButton As ToolStripButton = TryCast(item, ToolStripButton)
            Dim menuItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            Dim combo As ToolStripComboBox = TryCast(item, ToolStripComboBox)

            If toolButton IsNot Nothing Then
                AddHandler toolButton.Click, AddressOf toolButtonAndMenu_Click
            ElseIf menuItem IsNot Nothing Then
                AddHandler menuItem.Click, AddressOf toolButtonAndMenu_Click
            ElseIf combo IsNot Nothing Then
                AddHandler combo.SelectedIndexChanged, AddressOf toolComboBox_SelectedIndexChanged
                ' Only editable combo boxes also forward the Enter key. A DropDownList combo
                ' cannot take typed text.
                If combo.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    AddHandler combo.KeyDown, AddressOf toolComboBox_KeyDown
                End If
            End If
        Next
    End Sub

    '----- グルーピングテーブルの現在のグループを選択する -----
    Public Sub SetActiveGroup(ByVal gp As Group)
        ' This flag is raised only while the selection is being changed from code.
        Me._cancelGroupSelection = True

        'クリア
        _groupListView.SelectedItems.Clear()

        ' Items are matched by reference on Tag, and only the first match is selected. If no item
        ' carries gp, the list ends with nothing selected because the selection was already
        ' cleared.
        For Each lsvi As ListViewItem In _groupListView.Items
            If lsvi.Tag Is gp Then
                lsvi.Selected = True
                Exit For
            End If
        Next

        Me._cancelGroupSelection = False
    End Sub

    '[概要]グルーピングテーブルの位置を画面左に揃える
    Public Sub Docking()

        '----- メインウィンドウに登録 -----

        If Me.Parent Is Nothing Then
            ' Bounds are saved only when the form is floating (no Parent). Release reads them back
            ' through GetFormSize and GetFormLocation.
            _root.AppConfig.SetFormBounds(Me)
        End If
        SuspendLayout()

        ' A Form can only be parented into another control after TopLevel is set to False.
        ' WinForms rejects adding a top-level control.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        TopLevel = False
        Parent = _targetContainer
        Dock = DockStyle.Fill
        Me.Show()
        ' _docked is set here as well as in the click handler, so a direct call from Load keeps
        ' the state in step.
        _docked = True
        _titleLabel.Visible = True

        ResumeLayout(True)

        '----- 位置を調整 -----
        _groupSplitContainer.Size = New Size(_groupSplitContainer.Width, _groupSplitContainer.Bottom - _titleLabel.Bottom)
        _groupSplitContainer.Top = _titleLabel.Bottom

        ' While docked, the docking button sits one pixel from the top.
        _dockingButton.Location = New System.Drawing.Point(_dockingButton.Left, 1)

        RaiseEvent FormDocked()
    End Sub

    '----- ドッキングされず、別ウィンドウになる -----
    Public Sub Release()

        ' The form is hidden before it is detached, then shown again as a top-level window owned
        ' by the main window.
        SuspendLayout()

        '----- メインウィンドウから外れる -----
        Visible = False
        Me.Parent = Nothing
        Me.Dock = DockStyle.None
        FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
        TopLevel = True

        ' Size and location are restored from configuration. AppConfig.SetFormPosInScreen is then
        ' given the form before it is shown.
        Size = _root.AppConfig.GetFormSize(Me)
        Location = _root.AppConfig.GetFormLocation(Me)
        WindowState = FormWindowState.Normal

        _root.AppConfig.SetFormPosInScreen(Me)

        Me.Show(_root.MainWindow)
        _docked = False
        _titleLabel.Visible = False

        ResumeLayout(True)

        '----- 位置を調整 -----
        _groupSplitContainer.Size = New Size(_groupSplitContainer.Width, _groupSplitContainer.Bottom)
        _groupSplitContainer.Top = _titleLabel.Top

        ' Centers the button vertically in the diagram tool strip using integer division. For
        ' example, a strip height of 25 and a button height of 21 give (25 - 21) \ 2 = 2.
        _dockingButton.Location = New System.Drawing.Point(_dockingButton.Left, (_diagramToolStrip.Height - _dockingButton.Height) \ 2)

        RaiseEvent FormFloated()
    End Sub

    ''' <summary>
    ''' ドッキング状態を取得する
    ''' </summary>
    ''' <value>ドッキング状態</value>
    ''' <returns>ドッキング状態</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Docked() As Boolean
        Get
            Return _docked
        End Get
    End Property

    ''' <summary>
    ''' 強調表示されているルーム一覧を取得
    ''' </summary>
    ''' <value>ルーム一覧</value>
    ''' <returns>ルーム一覧</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property StrongAppearanceRooms() As List(Of DiagramRoom)
        Get
            Return _strongAppearanceRooms
        End Get
    End Property

    ''' <summary>
    ''' The flipped value only picks the branch. Docking and Release each set _docked themselves.
    ''' </summary>
    Private Sub _dockingButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _dockingButton.Click

        '----- ドッキング状態逆転 -----
        _docked = Not _docked
        If _docked Then
            Docking()
        Else
            Release()
        End If

    End Sub

    ' 概要: Active状態のWorkPageを取得する
    ' 戻り値: Active状態のWorkPage
    Private Function GetNextActiveWorkPage() As WorkPage
        Dim nextWorkPage As WorkPage = Nothing

        If Me._root.ActiveDocument IsNot Nothing Then
            For Each searchWorkPage As WorkPage In Me._root.ActiveDocument.WorkPages
                If searchWorkPage.IsActivating Then
                    nextWorkPage = searchWorkPage
                    Exit For
                End If
            Next
        End If

        Return nextWorkPage
    End Function

    '----- グループリスト更新 -----
    Public Sub RefreshGroupList()

        ' Both flags stay False, so every refresh turns off ShowRefugeSimbol and ShowGatewaySimbol
        ' before redrawing.
        Dim NewMode As Boolean = False
        Dim RemoveMode As Boolean = False

        ' Nothing when no document is active. The second branch and the list rebuild read their
        ' groups from this object.
        Dim _documentGroup As GroupDocumentBase = If(_root.ActiveDocument IsNot Nothing, _root.ActiveDocument.LongTermVariability, Nothing)

        '----- 外観リフレッシュ -----
        If _root.ActiveDocument IsNot Nothing Then

            ' The editor is created once and bound to the DrawingPage of the diagram root current
            ' at that time. Grid row and column changes are routed to
            ' _diagramDrawingEditer_SelectedItemsChanged.
            If _diagramDrawingEditer Is Nothing Then

                _diagramDrawingEditer = New DiagramDrawingEditer(_root.ActiveDocument.DiagramRoot.DrawingPage, _
                                                         _diagramPanel, False, DiagramDrawingEditer.ZoomModes.全体表示)
                _diagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
                AddHandler _diagramDrawingEditer.Grid.AfterRowColChange, AddressOf _diagramDrawingEditer_SelectedItemsChanged
            End If

            If _root.ActiveWorkPage IsNot Nothing Then
                ' Styles are cleared and rebuilt on every refresh. A room's items can end up in
                ' more than one style, for example a strong room that also belongs to the black
                ' style added at the end.
                _diagramDrawingEditer.DrawingStyles.Clear()

                Dim longTermWorkPageForm = TryCast(_root.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase)
                Dim nextWorkPage = GetNextActiveWorkPage()
                Dim nextWorkPageForm As WorkPageFormBase = Nothing
                If nextWorkPage IsNot Nothing Then
                    nextWorkPageForm = nextWorkPage.WorkPageForm
                End If
                ' The LongTermVariability is taken from the active form first, otherwise from the
                ' activating page's form. Any other long-term form falls through to the ElseIf
                ' branch.
                If TypeOf _root.ActiveWorkPage.WorkPageForm Is LongTermVariability OrElse _
                    TypeOf nextWorkPageForm Is LongTermVariability Then

                    Dim longtremVariability As LongTermVariability = Nothing
                    If TypeOf _root.ActiveWorkPage.WorkPageForm Is LongTermVariability Then
                        longtremVariability = DirectCast(_root.ActiveWorkPage.WorkPageForm, LongTermVariability)
                    ElseIf TypeOf nextWorkPageForm Is LongTermVariability Then
                        longtremVariability = DirectCast(nextWorkPageForm, LongTermVariability)
                    End If

                    Dim _longTermStyle As DiagramDrawingStyle = Nothing
                    ' This gray base style is filled first with the rooms where IsLongTerm(False)
                    ' is False. In projects that are not 新規, it also receives the rooms that lack
                    ' the 住戸_更新対策 modification.
                    _longTermStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                    _diagramDrawingEditer.DrawingStyles.Add(_longTermStyle)

                    ' 住戸でSV表示のアイテムはここで先にAddしておく
                    Dim Room As DiagramRoom
                    For Each Room In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                        If Not Room.IsLongTerm(False) Then
                            For Each Item As DiagramDrawingItem In Room.DrawingItems
                                _longTermStyle.DrawingItems.Add(Item)
                            Next
                        End If
                    Next

                    '----- 各グループに対してスタイルを設定 -----
                    For Each _group As Group In longtremVariability.InputGroups
                        '----- 色を決定 -----
                        Dim groupColor As Color = If(_group.ArrangedGroupNumber > 0, _root.AppConfig.GroupColorInformations.Item(_group.ArrangedGroupNumber).DisplayColor, Color.Empty)

                        Dim _style As DiagramDrawingStyle = Nothing

                        ' In 設計内容の入力 mode with strong rooms present, groups are drawn transparent
                        ' with a hatch in the group color, which lets the black strong rooms stand
                        ' out. Otherwise groups get a solid fill, with text chosen by IsDark. The
                        ' And operator here evaluates both sides.
                        If longtremVariability.EditMode = EditModeKeys.設計内容の入力 And _strongAppearanceRooms.Count > 0 Then
                            _style = New DiagramDrawingStyle(Color.Transparent, SystemColors.ControlText, groupColor, Drawing2D.HatchStyle.LightUpwardDiagonal, True)
                        Else
                            _style = New DiagramDrawingStyle(groupColor, If(ZALLALORConstants.IsDark(groupColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                        End If
                        _diagramDrawingEditer.DrawingStyles.Add(_style)

                        '----- スタイルに属するルームをAdd -----
                        For Each _unit As DiagramRoom In _group.UnitList

                            ' 強調表示以外の住戸の場合
                            If Not _strongAppearanceRooms.Contains(_unit) Then

                                ' 新規作成の場合
                                If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                    For Each _item As DiagramDrawingItem In _unit.DrawingItems
                                        _style.DrawingItems.Add(_item)
                                    Next
                                Else                       ' 中断、追記修正の場合
                                    Dim modifyRoomItem = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(_unit)

                                    ' 更新対策がある住戸ならグループ色に設定
                                    For Each _item As DiagramDrawingItem In _unit.DrawingItems
                                        ' The condition does not depend on _item, so all items of
                                        ' a room go to the same style.
                                        If modifyRoomItem IsNot Nothing AndAlso _
                                                modifyRoomItem.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) Then
                                            _style.DrawingItems.Add(_item)
                                        Else
                                            _longTermStyle.DrawingItems.Add(_item)
                                        End If
                                    Next

                                End If

                            End If

                        Next

                    Next

                ElseIf longTermWorkPageForm IsNot Nothing Then
                    ' For other long-term forms the groups come from the document's
                    ' LongTermVariability and the colors from Group.GroupColor. Rooms are checked
                    ' against the active work page's own Key instead of 住戸_更新対策, and strong rooms
                    ' are not skipped here.
                    If longTermWorkPageForm.ActiveLongTermDocument IsNot Nothing Then
                        '----- スタイルを作成 -----
                        Dim _longTermStyle As DiagramDrawingStyle = Nothing

                        _longTermStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        _diagramDrawingEditer.DrawingStyles.Add(_longTermStyle)

                        ' 住戸でSV表示のアイテムはここで先にAddしておく
                        Dim Room As DiagramRoom
                        For Each Room In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                            If Not Room.IsLongTerm(False) Then
                                For Each Item As DiagramDrawingItem In Room.DrawingItems
                                    _longTermStyle.DrawingItems.Add(Item)
                                Next
                            End If
                        Next

                        '----- 各グループに対してスタイルを設定 -----
                        For Each _group As Group In _documentGroup.Groups
                            Dim _style As DiagramDrawingStyle = New DiagramDrawingStyle(_group.GroupColor, If(ZALLALORConstants.IsDark(_group.GroupColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                            _diagramDrawingEditer.DrawingStyles.Add(_style)

                            '----- スタイルに属するルームをAdd -----
                            For Each _unit As DiagramRoom In _group.UnitList

                                ' 新規作成の場合
                                If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                    For Each _item As DiagramDrawingItem In _unit.DrawingItems
                                        _style.DrawingItems.Add(_item)
                                    Next
                                Else  ' 中断、追記修正の場合
                                    Dim modifyRoomItem = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(_unit)

                                    ' 現在の画面の更新対策にチェックがあればグループ色に設定
                                    If modifyRoomItem IsNot Nothing AndAlso _
                                            modifyRoomItem.ModifyItems.Contains(_root.ActiveDocument.ActiveWorkPage.Key) Then
                                        For Each _item As DiagramDrawingItem In _unit.DrawingItems
                                            _style.DrawingItems.Add(_item)
                                        Next
                                    Else
                                        For Each _item As DiagramDrawingItem In _unit.DrawingItems
                                            _longTermStyle.DrawingItems.Add(_item)
                                        Next
                                    End If
                                End If
                            Next

                        Next
                    End If
                End If
            End If

            '----- Selection Refresh -----
            _diagramDrawingEditer.SelectedItems.Clear()

            'Strongのstyleをいれる
            If _strongAppearanceRooms.Count > 0 Then
                '黒で固定
                Dim strongColor As Color = Color.Black
                Dim _style As DiagramDrawingStyle = New DiagramDrawingStyle(strongColor, If(ZALLALORConstants.IsDark(strongColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                _diagramDrawingEditer.DrawingStyles.Add(_style)

                For Each _unit As DiagramRoom In _strongAppearanceRooms
                    '一覧を登録して強調
                    For Each _item As DiagramDrawingItem In _unit.DrawingItems
                        _style.DrawingItems.Add(_item)
                    Next
                Next
            End If

            _root.ActiveDocument.DiagramRoot.Floors.ShowRefugeSimbol = NewMode
            _root.ActiveDocument.DiagramRoot.Floors.ShowGatewaySimbol = RemoveMode
            _root.ActiveDocument.DiagramRoot.Floors.RefreshDrawingObject()
            _diagramDrawingEditer.Draw()
        End If

        '----- グループ一覧更新 -----

        With _groupListView.Items
            ' The selected group is captured by reference before Clear. It is reselected only if
            ' the same instance is still among the rebuilt groups.
            Dim selectedgroup As Group = Nothing
            If _groupListView.SelectedItems.Count > 0 AndAlso TypeOf _groupListView.SelectedItems.Item(0).Tag Is Group Then
                selectedgroup = DirectCast(_groupListView.SelectedItems.Item(0).Tag, Group)
            End If
            .Clear()

            '----- グループのヘッダー設定 -----
            If _groupListView.Columns.Count = 3 Then
                _groupListView.Columns.RemoveAt(2)
            End If

            '----- ヘッダー設定 -----
            _groupListView.Columns(0).Text = "グループ"
            _groupListView.Columns(0).Width = 50

            _groupListView.Columns(1).Text = "設計内容の要約"
            ' The second column fills the remaining width, leaving 20 pixels spare. For example, a
            ' list 300 pixels wide gives 300 - 50 - 20 = 230.
            _groupListView.Columns(1).Width = _groupListView.Width - 50 - 20

            _groupListView.Columns(1).TextAlign = HorizontalAlignment.Left

            '----- アクティブなグループを反映 -----
            If _root.ActiveDocument IsNot Nothing AndAlso _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso _documentGroup IsNot Nothing Then
                For Each _groupObj As Group In _documentGroup.Groups
                    Dim _lsv = .Add((_groupObj.IndexOf + 1).ToString)
                    _lsv.Tag = _groupObj
                    _lsv.SubItems.Add(New ListViewItem.ListViewSubItem(_lsv, _groupObj.Summary))
                    If selectedgroup IsNot Nothing AndAlso _groupObj Is selectedgroup Then
                        _lsv.Selected = True
                    End If
                Next
            End If

            '----- グループが１件も無かった場合 -----
            If .Count = 0 Then
                Dim lv = .Add("")
                lv.SubItems.Add(New ListViewItem.ListViewSubItem(lv, "設計内容が登録されていません"))
            End If
        End With

        ' Still Nothing during the constructor's call, because InitializeToolStrip runs
        ' afterwards.
        If _toolStripItems IsNot Nothing Then
            Command.RefreshToolStripItems(_toolStripItems)

        End If

        ' ソートボタンの有効無効を制御する
        _sortGroupToolStripButton.Enabled = _groupListView.Items.Count > 1

        ' ソートボタンの表示処理
        RefreshSortButtonVisible()

    End Sub

    ''' <summary>
    ''' 編集モード切り替えの対応
    ''' </summary>
    ''' <param name="newMode">新しい編集モード</param>
    ''' <remarks></remarks>
    Public Sub EditModeChanged(ByVal newMode As EditModeKeys)
        If newMode = EditModeKeys.グループの分類 Then
            ' グルーピング開始
            _groupPanePanel.Parent = Me
            _groupSplitContainer.Visible = False
            _titleLabel.Visible = False
            _allUnitSelectButton.Visible = True
            ' Builds a new select-all command around the current document's DiagramRoot and
            ' editor, replacing the one from InitializeToolStrip. Leaving the mode sets Tag to
            ' Nothing, and toolButtonAndMenu_Click then ignores clicks on the button.
            _allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, Me._root.ActiveDocument.DiagramRoot, Me._diagramDrawingEditer)
            If _diagramDrawingEditer IsNot Nothing Then
                _diagramDrawingEditer.IsViewerMode = False
            End If
        Else
            ' グルーピングモードが終了された場合は戻す
            _diagramPanePanel.Parent = _groupSplitContainer.Panel1
            _groupPanePanel.Parent = _groupSplitContainer.Panel2
            _groupSplitContainer.Visible = True
            _titleLabel.Visible = True
            _allUnitSelectButton.Visible = False
            Me.DiagramDrawingEditer.ActiveItem = Nothing
            _allUnitSelectButton.Visible = False
            _allUnitSelectButton.Tag = Nothing
            If _diagramDrawingEditer IsNot Nothing Then
                _diagramDrawingEditer.IsViewerMode = True
            End If
        End If

        ' ソートボタンの表示処理
        RefreshSortButtonVisible()

    End Sub

    ' ソートボタンの表示処理
    Private Sub RefreshSortButtonVisible()
        ' 設計内容を入力中の場合はソートボタンを表示させない
        If _root.ActiveDocument IsNot Nothing AndAlso _root.ActiveDocument.ActiveWorkPage IsNot Nothing Then
            If TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is LongTermWorkPageFormBase AndAlso CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).EditMode = EditModeKeys.設計内容の入力 Then
                _sortGroupToolStripButton.Visible = False
            ElseIf TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is LongTermVariability AndAlso CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermVariability).EditMode = EditModeKeys.設計内容の入力 Then
                _sortGroupToolStripButton.Visible = False
            Else
                _sortGroupToolStripButton.Visible = True
            End If
        Else
            _sortGroupToolStripButton.Visible = False
        End If
    End Sub

    Private Sub _groupListView_DrawColumnHeader(ByVal sender As System.Object, ByVal e As DrawListViewColumnHeaderEventArgs) Handles _groupListView.DrawColumnHeader
        ' The system draws the headers, so only the cells need custom drawing.
        e.DrawDefault = True
    End Sub

    '----- リストアイテムを描画する -----
    Private Sub _groupListView_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles _groupListView.DrawSubItem

        ' Only the first column of rows tagged with a Group is drawn here. The cell rectangle is
        ' shrunk by 1 in width and 2 in height so the black border fits inside it.
        If e.ColumnIndex = 0 Then
            If TypeOf e.Item.Tag Is Group Then

                Dim grp As Group = DirectCast(e.Item.Tag, Group)
                Dim drawColor As Color = grp.GroupColor
                Dim rect = e.Bounds
                rect.Width = rect.Width - 1
                rect.Height = rect.Height - 2

                ' For LongTermVariability, グループの分類 mode uses the ArrangedGroupNumber color, or
                ' ControlDark when that number is 0 or below. The item text (IndexOf + 1) is
                ' drawn, but it is centered using the measured size of grp.Number.
                If _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is LongTermVariability Then
                    If CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermVariability).EditMode = EditModeKeys.グループの分類 Then
                        If grp.ArrangedGroupNumber > 0 Then
                            drawColor = _root.AppConfig.GroupColorInformations.Item(grp.ArrangedGroupNumber).DisplayColor
                        Else
                            drawColor = SystemColors.ControlDark
                        End If
                    Else
                        drawColor = grp.GroupColor
                    End If
                    Using _bg As New SolidBrush(drawColor)
                        e.Graphics.FillRectangle(_bg, rect)
                        e.Graphics.DrawRectangle(Pens.Black, rect)
                    End Using

                    Dim textColor As Color = If(ZALLALORConstants.IsDark(drawColor), SystemColors.HighlightText, SystemColors.ControlText)
                    Dim sz = e.Graphics.MeasureString(grp.Number.ToString, _groupListView.Font)

                    Using _fg As New SolidBrush(textColor)
                        Dim str = e.Item.Text
                        ' Centering uses integer division of the spare space. For example, a cell
                        ' at left 0 and 50 wide with text 14 wide gives x = 0 + (50 - 14) \ 2 =
                        ' 18.
                        e.Graphics.DrawString(str, _groupListView.Font, _fg, e.Bounds.Left + (e.Bounds.Width - CLng(sz.Width)) \ 2, e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2)
                    End Using

                ElseIf _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitLightEnvironment Then
                    ' The light environment and sound floor forms always use ArrangedGroupNumber
                    ' for both the color key and the label, with no check that it is positive.
                    drawColor = _root.AppConfig.GroupColorInformations.Item(grp.ArrangedGroupNumber).DisplayColor
                    Using _bg As New SolidBrush(drawColor)
                        e.Graphics.FillRectangle(_bg, rect)
                        e.Graphics.DrawRectangle(Pens.Black, rect)
                    End Using
                    Dim textColor As Color = If(ZALLALORConstants.IsDark(drawColor), SystemColors.HighlightText, SystemColors.ControlText)
                    Dim sz = e.Graphics.MeasureString(grp.ArrangedGroupNumber.ToString, _groupListView.Font)
                    Using _fg As New SolidBrush(textColor)
                        e.Graphics.DrawString(grp.ArrangedGroupNumber.ToString, _groupListView.Font, _fg, e.Bounds.Left + (e.Bounds.Width - CLng(sz.Width)) \ 2, e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2)
                    End Using
                ElseIf _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso _
                        (TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundHeavyFloor OrElse _
                         TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundLightFloor) Then
                    drawColor = _root.AppConfig.GroupColorInformations.Item(grp.ArrangedGroupNumber).DisplayColor
                    Using _bg As New SolidBrush(drawColor)
                        e.Graphics.FillRectangle(_bg, rect)
                        e.Graphics.DrawRectangle(Pens.Black, rect)
                    End Using
                    Dim textColor As Color = If(ZALLALORConstants.IsDark(drawColor), SystemColors.HighlightText, SystemColors.ControlText)
                    Dim sz = e.Graphics.MeasureString(grp.ArrangedGroupNumber.ToString, _groupListView.Font)
                    Using _fg As New SolidBrush(textColor)
                        e.Graphics.DrawString(grp.ArrangedGroupNumber.ToString, _groupListView.Font, _fg, e.Bounds.Left + (e.Bounds.Width - CLng(sz.Width)) \ 2, e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2)
                    End Using
                Else
                    ' For any other form the cell shows Group.GroupColor and grp.Number.
                    Using _bg As New SolidBrush(drawColor)
                        e.Graphics.FillRectangle(_bg, rect)
                        e.Graphics.DrawRectangle(Pens.Black, rect)
                    End Using

                    Dim textColor As Color = If(ZALLALORConstants.IsDark(drawColor), SystemColors.HighlightText, SystemColors.ControlText)
                    Dim sz = e.Graphics.MeasureString(grp.Number.ToString, _groupListView.Font)

                    Using _fg As New SolidBrush(textColor)
                        e.Graphics.DrawString(grp.Number.ToString, _groupListView.Font, _fg, e.Bounds.Left + (e.Bounds.Width - CLng(sz.Width)) \ 2, e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2)
                    End Using
                End If

            Else
                e.DrawDefault = True
            End If

        Else
            e.DrawDefault = True

        End If
    End Sub

    Private Sub LongTermGroupDiagramForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is cancelled and turned into a hide. Other close reasons go
        ' ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            RaiseEvent FormHide()
        End If
    End Sub

    '----- ツールストリップのイベント -----
    Private Sub toolButtonAndMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim item = TryCast(sender, ToolStripItem)
        ' Tag must hold a Command or Nothing. Items without a command do nothing, and after a
        ' command runs, all item states are refreshed.
        Dim cmd = DirectCast(item.Tag, Command)
        If cmd IsNot Nothing Then
            cmd.Click()
            RefreshToolStrip()
        End If
    End Sub

    Private Sub toolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim combo = TryCast(sender, ToolStripComboBox)
        Dim cmd = TryCast(combo.Tag, Command)
        If cmd IsNot Nothing Then
            ' The combo box passes its selected item to the command.
            cmd.SelectedItem(combo.SelectedItem)
            RefreshToolStrip()
        End If
    End Sub

    Private Sub toolComboBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim combo = TryCast(sender, ToolStripComboBox)
            Dim cmd = TryCast(combo.Tag, Command)
            If cmd IsNot Nothing Then
                ' Enter passes the typed text to the command.
                cmd.EnterKeyDown(combo.Text)
                RefreshToolStrip()
            End If
        End If
    End Sub

    Public Sub RefreshToolStrip()
        '----- ツールストリップを初期化 -----
        Command.RefreshToolStripItems(_toolStripItems)
    End Sub

    Private Sub _groupListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groupListView.SelectedIndexChanged

    End Sub

    Private Sub LongTermGroupDiagramForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The first placement, floating or docked, comes from configuration.
        If _root.AppConfig.FloatGroupDiagramForm Then
            Release()
        Else
            Docking()
        End If
    End Sub

    ' グループを並び替える
    Private Sub _sortGroupToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _sortGroupToolStripButton.Click

        '----- 並べ替え確認 -----
        ' 編集中の項目が存在する場合
        If CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).IsEdited AndAlso _
                MessageBox.Show("編集中の内容はキャンセルされますがよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim _dialog As New GroupSortDialog(_root)
        ' The selected group is captured before the dialog opens, because the refresh afterwards
        ' rebuilds the list.
        Dim DispGroup As Object = Nothing

        If _groupListView.SelectedItems.Count > 0 Then
            DispGroup = _groupListView.SelectedItems(0).Tag
        End If

        _dialog.ActiveDocument = CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).ActiveLongTermDocument
        _dialog.DisplayItemName = CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).ActiveLongTermDocument.DisplayItemName

        ' After OK, the active form reloads its page or group combo box. The list is then rebuilt
        ' through the active LongTermContainer, and the earlier group is reselected by reference.
        If _dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is LongTermWorkPageFormBase Then
                If TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is LongTermVariability Then
                    CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermVariability).RefreshPage()
                Else
                    ' UnitLightEnvironment,UnitSoundHeavyFloor,UnitSoundLightFloor
                    CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).RefreshGroupComboBox()
                End If
            ElseIf TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitWorkPageSoundFormBase Then
                CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageSoundFormBase).RefreshGroupComboBox()
            End If

            ' The active container's form is cast to LongTermContainer. The refresh and
            ' reselection go through that container.
            Dim _container As LongTermContainer = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.ActiveItem.ContainerForm, LongTermContainer)

            _container.RefreshGroupList()

            If DispGroup IsNot Nothing AndAlso TypeOf DispGroup Is Group Then
                _container.SetActiveGroup(DirectCast(DispGroup, Group))
            End If

        End If

    End Sub

    ' ダイアグラムで選択された住戸のグループを選択する
    Private Sub _diagramDrawingEditer_SelectedItemsChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        If _root.ActiveDocument.ActiveWorkPage Is Nothing Then
            Exit Sub
        End If

        Try
            _diagramDrawingEditer.ActiveItem = _diagramDrawingEditer.GetItem(e.NewRange)

            Dim selectedRoom As DiagramRoom = Nothing
            For Each diagramRoomItem As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms
                If diagramRoomItem.DrawingItems.Contains(_diagramDrawingEditer.ActiveItem) Then
                    selectedRoom = diagramRoomItem
                    Exit For
                End If
            Next

            If selectedRoom IsNot Nothing Then
                Dim longTermDocument As DocumentLongTermVariability = _root.ActiveDocument.LongTermVariability
                For Each _group As Group In longTermDocument.Groups
                    If _group.UnitList.Contains(selectedRoom) Then
                        Dim _container As LongTermContainer = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.ActiveItem.ContainerForm, LongTermContainer)
                        _container.SetActiveGroup(_group)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Created lazily by RefreshGroupList. The toolbar commands hold their own reference to it.
    ''' </summary>
    Private WithEvents _diagramDrawingEditer As DiagramDrawingEditer = Nothing

    ''' <summary>
    ''' Created empty in the constructor and exposed as is, so callers add and remove rooms
    ''' directly. RefreshGroupList reads this list to exclude strong rooms from the group styles and
    ''' to build the black style.
    ''' </summary>
    Private _strongAppearanceRooms As List(Of DiagramRoom) = Nothing

    Private _cancelGroupSelection As Boolean = False
    Private _location As Point = Nothing
    Private _size As Size = Nothing
    Private _dummyImageList As ImageList = Nothing
    ''' <summary>
    ''' Tracks whether the form is docked. Docking, Release and the docking button all set it.
    ''' </summary>
    Private _docked As Boolean = False

    Private _dockButtonRect As Rectangle = Nothing
End Class
End Namespace
