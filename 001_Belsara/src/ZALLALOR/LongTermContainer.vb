' Hosts the long-term work pages in a container form: it rebuilds a toolbar with one button per
' page, each tagged with a command, and chooses a starting edit mode (設計内容の入力, 設計内容の変更 or グループの分類)
' from the project file mode and from how many units the groups already cover. It also manages a
' group diagram form that is either docked into _unitSplitContainer beside the work pane or
' floating. _activeWorkPageForm, _activeEditModeKey and _groupDiagramForm are shared by almost
' every handler, and the page form is set only by InitializeContainer.
' EditModeToolStripButtonClickEvent expects the diagram form to have been created through the
' GroupDiagramForm property before it runs. Navigation away, either to the main menu or to another
' page command, first raises BeforeMenuButtonClick so that listeners can veto it.
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class LongTermContainer
    Inherits ContainerFormBase

    ''' <summary>
    ''' Raised before leaving to the main menu or running a page command; a handler sets cancel to
    ''' True to stop the navigation, because the argument is passed ByRef.
    ''' </summary>
    Public Event BeforeMenuButtonClick(ByRef cancel As Boolean)
    ''' <summary>
    ''' True only while the runtime constructor runs, so SplitterMoved events fired during designer
    ''' setup do not overwrite the saved menu splitter width in AppConfig.
    ''' </summary>
    Dim _initializing As Boolean = False
    ''' <summary>
    ''' Copied from the new work page in InitializeContainer and reset to None by ResetContainer and
    ''' by the non-variability return path.
    ''' </summary>
    Protected _assessItemKey As Belsara.FixedDataObjects.AssessItemKeys = Belsara.FixedDataObjects.AssessItemKeys.None
    ''' <summary>
    ''' None means no mode is active; in that state, and in グループの分類, a mode switch skips the
    ''' discard-edits confirmation.
    ''' </summary>
    Private _activeEditModeKey As EditModeKeys = EditModeKeys.None
    ''' <summary>
    ''' Set only in InitializeContainer; SetActiveGroup and the edit-mode handler dereference it, so
    ''' they assume initialization has run.
    ''' </summary>
    Private _activeWorkPageForm As LongTermWorkPageFormBase = Nothing
    ''' <summary>
    ''' Declared WithEvents so the FormDocked, FormFloated and FormHide handlers attach whenever a
    ''' form is assigned; it is created lazily by GroupDiagramForm and released in DisposeForm.
    ''' </summary>
    Private WithEvents _groupDiagramForm As LongTermGroupDiagramForm = Nothing

    ''' <summary>
    ''' Parameterless constructor used by the designer; it sets no root, renderer or button
    ''' handlers.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Runtime constructor; all toolbar wiring happens here, and the page buttons get their
    ''' handlers later in InitializeContainer.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)

        MyBase.New(root, containerKeyValue)

        ' Set before InitializeComponent because laying out the split container can raise
        ' SplitterMoved.
        _initializing = True
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        _longTermInfoLabel2.Visible = False
        _mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ' Each strip gets its own renderer instance, flagged as long-term, so both strips draw
        ' with the same customized colors.
        _mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable) With {.IsLongTerm = True}
        _workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable) With {.IsLongTerm = True}

        ' The three edit-mode buttons share one handler that tells them apart by sender.
        AddHandler _returnMenuToolStripButton.Click, AddressOf ReturnButtonClicked
        AddHandler _addPlanningToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler _modifyPlanningToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler _groupingToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler _helpToolStripButton.Click, AddressOf HelpToolStripButtonClickEvent

        _initializing = False
    End Sub
    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
        Get
            Return _workPagePanePanel
        End Get
    End Property
    Public ReadOnly Property SplitContainerControl() As System.Windows.Forms.SplitContainer
        Get
            Return _mainSplitContainer
        End Get
    End Property
    Public ReadOnly Property DescriptionContainer() As System.Windows.Forms.Panel
        Get
            Return _descriptionContainerPanel
        End Get
    End Property
    Public ReadOnly Property GroupDiagramForm() As LongTermGroupDiagramForm
        Get
            ' Created on first access and hosted in _diagramPanel; later calls return the same
            ' instance until DisposeForm sets it back to Nothing.
            If _groupDiagramForm Is Nothing Then _groupDiagramForm = New LongTermGroupDiagramForm(Me.Root, _diagramPanel)
            Return _groupDiagramForm
        End Get
    End Property
    Public ReadOnly Property DiagramContainer() As System.Windows.Forms.Control
        Get
            Return _diagramPanel
        End Get
    End Property
    ''' <summary>
    ''' Setting this changes the toggle button's Checked state, and its CheckedChanged handler then
    ''' shows or hides the diagram; assigning the current value raises nothing.
    ''' </summary>
    Public Property VisibleGroupDiagram() As Boolean
        Get
            Return _showGroupDiagramButton.Checked
        End Get
        Set(ByVal value As Boolean)
            _showGroupDiagramButton.Checked = value
        End Set
    End Property
    ''' <summary>
    ''' Returns to the main menu; for the variability page it first settles pending edits and saves
    ''' the diagram splitter width, while other pages only clear the assess item key.
    ''' </summary>
    Private Sub ReturnButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim peakCancel As Boolean = False

        '編集ページが変更されていればチェックする
        If _activeWorkPageForm IsNot Nothing AndAlso TypeOf _activeWorkPageForm Is LongTermVariability Then
            ' Storing the page and running group optimization before IsEdited lets the edit check
            ' see the latest control values; answering anything but Yes aborts without raising
            ' BeforeMenuButtonClick.
            _activeWorkPageForm.StorePage()
            _activeWorkPageForm.PerformGroupOptimization()
            If _activeWorkPageForm.IsEdited() Then
                If MessageBox.Show("編集中の内容はキャンセルされますがよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                ' Discards the edits, then records the reset control values as the saved baseline.
                _activeWorkPageForm.ResetPage()
                _activeWorkPageForm.SaveControlValues()
            End If

            ' This branch uses the diagram form without a null check, so it assumes the form was
            ' created during mode setup; only a floating form is hidden.
            If _groupDiagramForm.Docked = False Then
                _groupDiagramForm.Hide()
            End If
            ' Persists the docked diagram splitter position so it can be restored later.
            Me._root.AppConfig.DiagramSplitterPaneWidth = _unitSplitContainer.SplitterDistance

            ' Listeners may set peakCancel to True, which keeps the user on the current page.
            RaiseEvent BeforeMenuButtonClick(peakCancel)

            If peakCancel = False Then
                _root.ActiveDocument.WorkPages.ReturnMainMenu()
            End If

        Else

            RaiseEvent BeforeMenuButtonClick(peakCancel)

            If peakCancel = False Then

                ' Only this path clears the assess item key before leaving.
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.None
                _root.ActiveDocument.WorkPages.ReturnMainMenu()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Click handler for page buttons whose Tag holds a Command; buttons with any other Tag do
    ''' nothing here.
    ''' </summary>
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim toolStripobj As ToolStripButton = CType(sender, ToolStripButton)
        If TypeOf toolStripobj.Tag Is Belsara.CommandObjects.Command Then
            Dim peakCancel As Boolean = False

            RaiseEvent BeforeMenuButtonClick(peakCancel)

            If peakCancel = False Then
                CType(toolStripobj.Tag, Belsara.CommandObjects.Command).Click()
                ' The command may change the active page, so the main window title is refreshed
                ' afterwards.
                _root.MainWindow.RefreshTitle()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles both the strip resize and the split container's client-size change. It centers the
    ''' info panel horizontally at a fixed y of 300, for example Left 0, Width 200 and panel width
    ''' 100 give x = (0 + 200 - 100) / 2 = 50. VB "/" yields a Double that is rounded on conversion
    ''' to Integer, so 50.5 becomes 50.
    ''' </summary>
    Private Sub _workPagesToolStrip_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workPagesToolStrip.Resize, _mainSplitContainer.ClientSizeChanged
        _longTermInfoPanel.Location = New Point((_workPagesToolStrip.Left + _workPagesToolStrip.Width - _longTermInfoPanel.Width) / 2, 300)
        ' The description panel keeps its current height, is stretched to Panel1's client width
        ' and is pinned to its bottom; with a client height of 600 and a panel height of 120 its
        ' top is 480.
        Dim descriptionkHeight As Integer = _descriptionContainerPanel.Height
        _descriptionContainerPanel.Size = New System.Drawing.Size(_mainSplitContainer.Panel1.ClientSize.Width, descriptionkHeight)
        _descriptionContainerPanel.Location = New System.Drawing.Point(_workPagesToolStrip.Left, _mainSplitContainer.Panel1.ClientSize.Height - descriptionkHeight)
    End Sub

    ''' <summary>
    ''' Saves the menu splitter width on every user move, but not during construction.
    ''' </summary>
    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved
        If _initializing Then Exit Sub
        _root.AppConfig.MenuSplitterPaneWidth = _mainSplitContainer.SplitterDistance
    End Sub

    Private Sub LongTermContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored width of 0 or less is treated as "not saved", and the designer distance is
        ' kept.
        If _root.AppConfig.MenuSplitterPaneWidth > 0 Then
            _mainSplitContainer.SplitterDistance = _root.AppConfig.MenuSplitterPaneWidth
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the page toolbar, picks the starting edit mode for the variability document and
    ''' decides whether the edit-mode buttons and group diagram are shown. Layout is suspended for
    ''' the whole rebuild.
    ''' </summary>
    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)

        Dim groupCount As Integer
        Dim diagramUnits As DiagramRoom()
        Dim workPagesToolStripItemCollection As ToolStripItemCollection

        MyBase.InitializeContainer(newWorkPage)

        'パフォーマンス向上のため、レイアウト処理を行わない
        Me.SuspendLayout()

        ' A 新規 project that is already evaluated only returns to the menu; every other case uses
        ' the save-and-return caption and icon.
        If (_root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規) And (_root.ActiveDocument.Properties.Evaluated = True) Then
            _returnMenuToolStripButton.Text = "メインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.FolderOpen
        Else
            _returnMenuToolStripButton.Text = "保存してメインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.SaveDocument
        End If

        ' The strip is cleared and refilled on every call, so earlier buttons and their handlers
        ' are discarded along with the items.
        workPagesToolStripItemCollection = _workPagesToolStrip.Items
        Dim ecoFromToolStripLabel As ToolStripLabel = Nothing
        Dim ecoToolStripButton As ToolStripButton = Nothing
        Dim toolStripSeparatorObj As ToolStripSeparator = Nothing

        'ボタンバー生成   
        workPagesToolStripItemCollection.Clear()

        '区切り
        toolStripSeparatorObj = New ToolStripSeparator
        ' Only the top margin is replaced with the large menu margin; the other sides keep the
        ' separator's defaults.
        toolStripSeparatorObj.Margin = New Padding(toolStripSeparatorObj.Margin.Left, _menuToolStripItemLargeMargin, toolStripSeparatorObj.Margin.Right, toolStripSeparatorObj.Margin.Bottom)
        workPagesToolStripItemCollection.Add(toolStripSeparatorObj)

        ' Non-clickable header label placed above the page buttons.
        ecoFromToolStripLabel = New ToolStripLabel("表示事項")
        ecoFromToolStripLabel.TextAlign = ContentAlignment.MiddleLeft
        ecoFromToolStripLabel.BackColor = _menuToolStripLabelBackColor
        ecoFromToolStripLabel.ForeColor = _menuToolStripLabelForeColor
        ecoFromToolStripLabel.AutoSize = True
        ecoFromToolStripLabel.Margin = New Padding(ecoFromToolStripLabel.Margin.Left, _menuToolStripItemLargeMargin, ecoFromToolStripLabel.Margin.Right, ecoFromToolStripLabel.Margin.Bottom)
        ecoFromToolStripLabel.Padding = New Padding(_menuToolStripItemPaddingAll)
        workPagesToolStripItemCollection.Add(ecoFromToolStripLabel)

        ' The eight page buttons below are built the same way: text and tooltip come from
        ' FixedDatas for the page key, a button is checked when its key matches newWorkPage.Key,
        ' and its Tag holds the command for that key.
        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_構造躯体等劣化).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_構造躯体等劣化).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_構造躯体等劣化 Then ecoToolStripButton.Checked = True
        ' The Tag decides the click handler in the wiring loop below, so a key with no command
        ' turns its button into a return button.
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_構造躯体等劣化)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)


        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_耐震性).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_耐震性).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_耐震性 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_耐震性)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_可変性).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_可変性).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_可変性 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_可変性)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_維持管理).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_維持管理).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_維持管理 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_維持管理)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_高齢者).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_高齢者).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_高齢者 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_高齢者)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_省エネ).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_省エネ).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_省エネ Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_省エネ)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_認定申請書).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_認定申請書).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_認定申請書 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_認定申請書)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ecoToolStripButton = New ToolStripButton
        ecoToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_設計内容説明書行政用).Text
        ecoToolStripButton.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.長期_設計内容説明書行政用).Note
        ecoToolStripButton.Padding = New Padding(_menuToolStripItemPaddingAll)
        ecoToolStripButton.Margin = New Padding(ecoToolStripButton.Margin.Left, 0, ecoToolStripButton.Margin.Right, ecoToolStripButton.Margin.Bottom)
        ecoToolStripButton.TextAlign = ContentAlignment.MiddleLeft
        ecoToolStripButton.BackColor = _menuToolStripButtonBackColor
        If newWorkPage.Key = WorkPageKeys.長期_設計内容説明書行政用 Then ecoToolStripButton.Checked = True
        ecoToolStripButton.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_設計内容説明書行政用)
        workPagesToolStripItemCollection.Add(ecoToolStripButton)

        ' Buttons with a Nothing Tag go to ReturnButtonClicked and all others to ButtonClicked;
        ' labels and separators get no handler.
        For Each toolStripItem As ToolStripItem In _workPagesToolStrip.Items
            If TypeOf toolStripItem Is ToolStripButton Then
                If toolStripItem.Tag Is Nothing Then
                    AddHandler CType(toolStripItem, ToolStripButton).Click, AddressOf ReturnButtonClicked
                Else
                    AddHandler CType(toolStripItem, ToolStripButton).Click, AddressOf ButtonClicked
                End If
            End If
        Next
        ' Recorded so the container knows which assess item the current page belongs to.
        _assessItemKey = newWorkPage.AssessItemKey

        workPagesToolStripItemCollection = Nothing

        ' Must be set before the mode clicks below, because the edit-mode handler calls into this
        ' form.
        _activeWorkPageForm = newWorkPage.WorkPageForm

        ' With no variability document, no edit mode is chosen and the mode buttons keep their
        ' current state.
        Dim unit As Belsara.DocumentObjects.GroupDocumentBase = _root.ActiveDocument.LongTermVariability

        If unit Is Nothing = False Then
            ' Starting from None makes the simulated mode click below skip the discard-edits
            ' prompt.
            _activeEditModeKey = EditModeKeys.None
            Dim initialEditMode As EditModeKeys = EditModeKeys.None
            ' For 建設 and 変更建設 projects, the mode depends on whether the groups already cover every
            ' valid unit of the diagram.
            If _root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or _root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                'グループに未入力系統があればグループ化入力とする
                groupCount = 0
                ' On the 可変性 page each design content's 住戸Key value is a comma-separated list;
                ' every entry that parses to a non-zero integer counts as one, so "3,0,x,5" counts
                ' 2, and empty or non-numeric entries are ignored.
                If newWorkPage.Key = WorkPageKeys.長期_可変性 Then

                    Dim data As Belsara.DocumentObjects.DocumentLongTermVariability = DirectCast(unit, Belsara.DocumentObjects.DocumentLongTermVariability)
                    Dim groupList As Integer = data.GetIntValue(Belsara.DocumentObjects.DocumentLongTermVariabilityKeys.設計内容数)

                    For d As Integer = 0 To groupList - 1
                        Dim list As String() = Split(data.GetValue(data.GetDataKey(d, Belsara.DocumentObjects.DocumentLongTermVariabilityKeys.住戸Key, 0)), ",")
                        For i As Integer = 0 To list.Count - 1

                            Dim count As Integer = 0

                            If Integer.TryParse(list(i), count) Then
                                If Not count = 0 Then

                                    groupCount += 1
                                End If
                            End If
                        Next
                    Next
                Else
                    ' On other pages, the unit counts of all groups are summed.
                    For Each planning As Belsara.DocumentObjects.Group In unit.Groups
                        groupCount += planning.UnitList.Count
                    Next
                End If

                diagramUnits = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits
                ' When the counted units reach the valid unit count the mode is 設計内容の変更; for
                ' example 7 counted against 10 valid units gives 設計内容の入力.
                If groupCount >= diagramUnits.Count Then
                    initialEditMode = EditModeKeys.設計内容の変更
                Else
                    initialEditMode = EditModeKeys.設計内容の入力
                End If
            ElseIf _root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
                ' 変更 projects always start in 設計内容の入力.
                initialEditMode = EditModeKeys.設計内容の入力
            Else
                ' Other project modes switch to editing only when at least one group already
                ' exists.
                If unit.Groups.Count > 0 Then
                    initialEditMode = EditModeKeys.設計内容の変更
                Else
                    initialEditMode = EditModeKeys.設計内容の入力
                End If

            End If

            ' The mode is applied through the shared click handler, so button check states, the
            ' diagram and the page form all update together.
            If initialEditMode = EditModeKeys.設計内容の入力 Then
                EditModeToolStripButtonClickEvent(_addPlanningToolStripButton, New System.EventArgs)
            Else
                EditModeToolStripButtonClickEvent(_modifyPlanningToolStripButton, New System.EventArgs)

            End If

        End If

        ' Decides whether the edit-mode buttons and diagram toggle are visible; it starts True and
        ' turns False when the activating page is not 可変性 or when the application conditions below
        ' fail.
        Dim bInit As Boolean = True
        Dim DocLongTerm As LongTermWorkPageFormBase = Nothing

        If Not _root.ActiveDocument Is Nothing Then

            'アクティブなページを求める
            For Each page As WorkPage In _root.ActiveDocument.WorkPages
                ' Only the first activating page is used; its key and form drive the visibility
                ' decision.
                If page.IsActivating Then
                    If page.Key = WorkPageKeys.長期_可変性 Then

                    Else
                        bInit = False

                    End If
                    ' TryCast yields Nothing when the page form is not a LongTermWorkPageFormBase,
                    ' and in that case the page is not told about visibility.
                    DocLongTerm = TryCast(page.WorkPageForm, LongTermWorkPageFormBase)
                    Exit For
                End If
            Next

            '全体計画認定かどうか調べてグループ分類図をひょうじするかどうか調べる
            If _root.ActiveDocument.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys.設計住宅性能評価後_交付まで Then
                ' Timings earlier than 設計住宅性能評価後_交付まで always hide the controls. With 維持4_4
                ' selected, they stay visible only if the 全体計画認定 key exists and 区分所有住宅の該当 is the
                ' string "False"; with 維持4_4 unselected, the earlier result stands.
                If _root.ActiveDocument.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4).Selected = True Then
                    If _root.ActiveDocument.ApplicationBuilding.BaseContainsKey(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.全体計画認定) AndAlso _root.ActiveDocument.ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.区分所有住宅の該当) = "False" Then

                    Else
                        bInit = False
                    End If
                End If
            Else
                bInit = False
            End If
            ' Applies the visibility to the toolbar and shows or hides the diagram to match.
            setDispGroupDiagramButton(bInit)
            If DocLongTerm Is Nothing = False Then
                DocLongTerm.SetVisibleActivatingPage(bInit)
            End If
        End If

        'レイアウト処理を再開
        Me.ResumeLayout(True)


    End Sub
    ''' <summary>
    ''' Base disposal runs first; the diagram form is then closed, disposed and cleared so that a
    ''' later GroupDiagramForm access creates a new one.
    ''' </summary>
    Public Overrides Sub DisposeForm()

        MyBase.DisposeForm()

        If _groupDiagramForm Is Nothing = False Then
            _groupDiagramForm.Close()
            _groupDiagramForm.Dispose()
            _groupDiagramForm = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Appends one help topic for each of the eight long-term pages after the base entries.
    ''' </summary>
    Protected Overrides Sub SetHelpIndexes()
        MyBase.SetHelpIndexes()
        With Me.HelpIndexForm
            .AddItem(HelpTopicIDs.長期構造躯体等の劣化対策, "構造躯体等の劣化対策")
            .AddItem(HelpTopicIDs.長期耐震性, "耐震性")
            .AddItem(HelpTopicIDs.長期可変性, "可変性")
            .AddItem(HelpTopicIDs.長期維持管理更新の容易性, "維持管理・更新の容易性")
            .AddItem(HelpTopicIDs.長期高齢者等配慮対策等級_共用部分, "高齢者等配慮対策等級(共用部分)")
            .AddItem(HelpTopicIDs.長期省エネルギー対策, "省エネルギー対策")
            .AddItem(HelpTopicIDs.認定申請書, "認定申請書")
            .AddItem(HelpTopicIDs.長期設計内容説明書行政用, "長期設計内容説明書(行政用)")
        End With
    End Sub
    ''' <summary>
    ''' Non-positive widths are ignored, matching the check made when the form loads.
    ''' </summary>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        If value > 0 Then
            _mainSplitContainer.SplitterDistance = value
        End If
    End Sub
    ''' <summary>
    ''' The setter does not store the value directly; it replays the matching button click, so an
    ''' unmatched value such as None changes nothing.
    ''' </summary>
    Public Property EditMode() As EditModeKeys
        Get
            Return _activeEditModeKey
        End Get
        Set(ByVal value As EditModeKeys)
            Dim modeButton As ToolStripButton = Nothing
            Select Case value
                Case EditModeKeys.設計内容の入力
                    modeButton = _addPlanningToolStripButton
                Case EditModeKeys.設計内容の変更
                    modeButton = _modifyPlanningToolStripButton
                Case EditModeKeys.グループの分類
                    modeButton = _groupingToolStripButton
            End Select
            If modeButton Is Nothing = False Then
                _activeEditModeKey = EditModeKeys.None  'これをしないとS→S切替としてスルーされる
                ' Because _activeEditModeKey is now None, the handler also skips the discard-edits
                ' confirmation.
                EditModeToolStripButtonClickEvent(modeButton, New System.EventArgs)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Does nothing if the diagram form was never created.
    ''' </summary>
    Public Sub RefreshActiveGroup(ByVal gp As Belsara.DocumentObjects.Group)
        If _groupDiagramForm IsNot Nothing Then
            _groupDiagramForm.SetActiveGroup(gp)
        End If
    End Sub

    ''' <summary>
    ''' Docking moves the unit split container into the main Panel2 and the work pane into its left
    ''' panel; layout is suspended so the double reparenting is laid out once, and focus returns to
    ''' the container afterwards.
    ''' </summary>
    Private Sub _groupDiagramForm_FormDocked() Handles _groupDiagramForm.FormDocked
        Me.SuspendLayout()
        _unitSplitContainer.Parent = _mainSplitContainer.Panel2
        _unitSplitContainer.Visible = True
        _workPagePanePanel.Parent = _unitSplitContainer.Panel1
        Me.ResumeLayout(True)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Floating puts the work pane straight back into the main Panel2 and hides the now-empty unit
    ''' split container.
    ''' </summary>
    Private Sub _groupDiagramForm_FormFloated() Handles _groupDiagramForm.FormFloated
        Me.SuspendLayout()
        _workPagePanePanel.Parent = _mainSplitContainer.Panel2
        _unitSplitContainer.Visible = False
        Me.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Assumes the diagram form exists; it refreshes the group list, then the mode button
    ''' enablement, which depends on the group count.
    ''' </summary>
    Public Sub RefreshGroupList()
        _groupDiagramForm.RefreshGroupList()
        RefreshButtonEnabled()
    End Sub
    ''' <summary>
    ''' Without a variability document all three mode buttons are disabled. With no groups only
    ''' input is enabled. For the listed document types grouping stays disabled, and for any other
    ''' type all three are enabled.
    ''' </summary>
    Public Sub RefreshButtonEnabled()
        Dim unit As Belsara.DocumentObjects.GroupDocumentBase = _root.ActiveDocument.LongTermVariability
        If unit Is Nothing = False Then
            _addPlanningToolStripButton.Enabled = True
            If unit.Groups.Count = 0 Then
                _modifyPlanningToolStripButton.Enabled = False
                _groupingToolStripButton.Enabled = False
            ElseIf TypeOf unit Is Belsara.DocumentObjects.DocumentUnitRenewal _
            OrElse TypeOf unit Is Belsara.DocumentObjects.DocumentUnitLightEnvironment _
            OrElse TypeOf unit Is Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor _
            OrElse TypeOf unit Is Belsara.DocumentObjects.DocumentUnitSoundLightFloor _
            OrElse TypeOf unit Is Belsara.DocumentObjects.DocumentLongTermVariability Then
                _modifyPlanningToolStripButton.Enabled = True
                _groupingToolStripButton.Enabled = False
            Else
                _modifyPlanningToolStripButton.Enabled = True
                _groupingToolStripButton.Enabled = True
            End If
        Else
            _addPlanningToolStripButton.Enabled = False
            _modifyPlanningToolStripButton.Enabled = False
            _groupingToolStripButton.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Besides the base reset, only the assess item key is cleared; the edit mode and page form
    ''' stay as they were.
    ''' </summary>
    Public Overrides Sub ResetContainer()
        MyBase.ResetContainer()

        _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.None
    End Sub
    ''' <summary>
    ''' Forwards to the active page form, so it requires InitializeContainer to have run.
    ''' </summary>
    Public Sub SetActiveGroup(ByVal gp As Belsara.DocumentObjects.Group)
        _activeWorkPageForm.SetActiveGroup(gp)
    End Sub

    ''' <summary>
    ''' Panels are reparented only for a docked diagram, while a floating one is simply shown or
    ''' hidden; the group list is refreshed before showing so the diagram is current.
    ''' </summary>
    Private Sub _showGroupDiagramButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _showGroupDiagramButton.CheckedChanged
        If _groupDiagramForm IsNot Nothing Then
            If _showGroupDiagramButton.Checked Then
                If _groupDiagramForm.Docked Then
                    _unitSplitContainer.Parent = _mainSplitContainer.Panel2
                    _unitSplitContainer.Visible = True
                    _workPagePanePanel.Parent = _unitSplitContainer.Panel1
                End If
                _groupDiagramForm.RefreshGroupList()
                _groupDiagramForm.Show()
            Else
                If _groupDiagramForm.Docked Then
                    _workPagePanePanel.Parent = _mainSplitContainer.Panel2
                    _unitSplitContainer.Visible = False
                End If
                _groupDiagramForm.Hide()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the four mode-related toolbar buttons. When the diagram toggle is checked, it
    ''' also shows or hides the diagram to match the flag; an unchecked toggle leaves the diagram
    ''' alone.
    ''' </summary>
    Private Sub setDispGroupDiagramButton(ByVal flag As Boolean)
        _addPlanningToolStripButton.Visible = flag
        _modifyPlanningToolStripButton.Visible = flag
        _groupingToolStripButton.Visible = flag
        _showGroupDiagramButton.Visible = flag


        If _groupDiagramForm IsNot Nothing Then
            If _showGroupDiagramButton.Checked AndAlso flag = True Then
                If _groupDiagramForm.Docked Then
                    _unitSplitContainer.Parent = _mainSplitContainer.Panel2
                    _unitSplitContainer.Visible = True
                    _workPagePanePanel.Parent = _unitSplitContainer.Panel1
                End If
                _groupDiagramForm.RefreshGroupList()
                _groupDiagramForm.Show()
            ElseIf _showGroupDiagramButton.Checked AndAlso flag = False Then

                If _groupDiagramForm.Docked Then
                    _workPagePanePanel.Parent = _mainSplitContainer.Panel2
                    _unitSplitContainer.Visible = False
                End If
                _groupDiagramForm.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the toggle keeps the button in step with the closed diagram, and whether it was
    ''' floating is saved to AppConfig.
    ''' </summary>
    Private Sub _groupDiagramForm_FormHide() Handles _groupDiagramForm.FormHide
        _showGroupDiagramButton.Checked = False
        _root.AppConfig.FloatGroupDiagramForm = Not _groupDiagramForm.Docked
    End Sub


    ''' <summary>
    ''' Shared handler for the three mode buttons and for programmatic mode changes. The prompt
    ''' appears only when the current mode is input or modify and the page reports edits; "And" and
    ''' "AndAlso" bind left to right here, so IsEdited runs only when both key checks pass.
    ''' </summary>
    Private Sub EditModeToolStripButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)

        If (_activeEditModeKey <> EditModeKeys.None) And (_activeEditModeKey <> EditModeKeys.グループの分類) AndAlso _activeWorkPageForm.IsEdited Then
            If MessageBox.Show("モードを切り替えると編集中の内容はキャンセルされます。" & ControlChars.CrLf & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If

        If sender Is _addPlanningToolStripButton Then
            _activeEditModeKey = EditModeKeys.設計内容の入力
            _addPlanningToolStripButton.Checked = True
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = False
            ' Input and modify save the current control values as the new baseline; grouping does
            ' not.
            _activeWorkPageForm.SaveControlValues()
            _showGroupDiagramButton.Enabled = True

        ElseIf sender Is _modifyPlanningToolStripButton Then
            _activeEditModeKey = EditModeKeys.設計内容の変更
            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = True
            _groupingToolStripButton.Checked = False
            _activeWorkPageForm.SaveControlValues()
            _showGroupDiagramButton.Enabled = True
        ElseIf sender Is _groupingToolStripButton Then
            _activeEditModeKey = EditModeKeys.グループの分類
            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = True
            ' In grouping mode the diagram is forced visible and its toggle is locked.
            _showGroupDiagramButton.Enabled = False
            _showGroupDiagramButton.Checked = True
        Else
            ' Any other sender clears the mode and unchecks all three buttons.
            _activeEditModeKey = EditModeKeys.None
            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = False
            _showGroupDiagramButton.Enabled = False
        End If
        If _activeWorkPageForm Is Nothing = False Then
            ' The diagram form is told about the mode before the page form; in grouping mode its
            ' pane is moved into the page's work area and the document area is hidden.
            _groupDiagramForm.EditModeChanged(_activeEditModeKey)
            If _activeEditModeKey = EditModeKeys.グループの分類 Then
                _groupDiagramForm._diagramPanePanel.Parent = _activeWorkPageForm.WorkArea
                _activeWorkPageForm.DocumentWorkArea.Visible = False
            Else
                _activeWorkPageForm.DocumentWorkArea.Visible = True
            End If
            _activeWorkPageForm.EditModeChanged(Me, _activeEditModeKey)
        End If


    End Sub
    Public Sub ForceClickModifyPlanningButton()
        ' Goes through the button's Click handler like a user click, including the discard-edits
        ' prompt.
        _modifyPlanningToolStripButton.PerformClick()
    End Sub

End Class
End Namespace
