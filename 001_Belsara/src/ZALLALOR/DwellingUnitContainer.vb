' Runs the container form for dwelling-unit work pages. It builds a side tool strip holding an
' assessment-item combo box, one button per display-item page and page-specific tool buttons, and
' switches among three edit modes: add planning, modify planning and grouping. It also hosts a
' lazily created group diagram form that can dock into a split container or float.
' InitializeContainer runs each time a work page is shown: it caches the page's form and unit
' document, rebuilds the strip, sets which buttons are enabled, then picks the starting edit mode.
' The navigation handlers all ask before discarding edits, save the splitter width, and run a
' command while the active form's CancelStorePage is set. The _initializing and
' _comboBoxInitializing flags stop handlers from reacting to changes made in code.
Imports Belsara.FixedDataObjects
Imports Belsara.Windows.Forms
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class DwellingUnitContainer
    Inherits ContainerFormBase
#Region "内部クラス定義"
    ''' <summary>
    ''' One entry in the assessment-item combo box. It pairs an assessment item key with its display
    ''' text and the command that opens that item's first display page.
    ''' </summary>
    Private Class ComboBoxItem
        Private _assessItemKey As AssessItemKeys = AssessItemKeys.None
        Private _text As String = ""
        Private _command As Belsara.CommandObjects.Command = Nothing
        Public Sub New(ByVal assessItemKey As AssessItemKeys, ByVal text As String, ByVal cmd As Belsara.CommandObjects.Command)
            MyBase.New()
            _assessItemKey = assessItemKey
            _text = text
            _command = cmd
        End Sub
        Public ReadOnly Property AssessItemKey() As AssessItemKeys
            Get
                Return _assessItemKey
            End Get
        End Property
        Public ReadOnly Property LinkedCommand() As Belsara.CommandObjects.Command
            Get
                Return _command
            End Get
        End Property
        ''' <summary>
        ''' The ToolStripComboBox shows items through ToString, so the visible label is the text
        ''' given to the constructor.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class
#End Region

    'ComboBoxのイベントを許可をする事を設定するフラグ
    Protected _comboBoxInitializing As Boolean = False

    ' 現在選択中住戸
    Protected _assessItemKey As AssessItemKeys = AssessItemKeys.None

    ' ワークページmdiフォーム
    Private _activeEditModeKey As EditModeKeys = EditModeKeys.None
    ''' <summary>
    ''' Set together with _activeUnitDocument in InitializeContainer. Most handlers below
    ''' dereference these fields directly, so they expect InitializeContainer to have run first.
    ''' </summary>
    Private _activeWorkPageForm As UnitWorkPageFormBase = Nothing
    Private _activeUnitDocument As Belsara.DocumentObjects.GroupDocumentBase = Nothing
    ' ワークページコントロール
    Private _assessItemComboBox As System.Windows.Forms.ToolStripComboBox = Nothing
    ''' <summary>
    ''' True only while the constructor runs, so the designer's splitter setup does not reach
    ''' _mainSplitContainer_SplitterMoved and overwrite the saved width in AppConfig.
    ''' </summary>
    Private _initializing As Boolean = False


    Public Sub New(ByVal root As Root, ByVal containerKey As WorkPageContainerKeys)
        MyBase.New(root, containerKey)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        _initializing = True
        InitializeComponent()

        ' Both strips get a new renderer and colour table instance each.
        _workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)
        _mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        ' The three edit-mode buttons share one handler, which tells them apart by comparing the
        ' sender with each button field.
        AddHandler Me._returnMenuToolStripButton.Click, AddressOf ReturnButtonClicked
        AddHandler Me._addPlanningToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler Me._modifyPlanningToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler Me._groupingToolStripButton.Click, AddressOf EditModeToolStripButtonClickEvent
        AddHandler Me._helpToolStripButton.Click, AddressOf HelpToolStripButtonClickEvent

        ' ボタンの高さの設定
        Me._returnMenuToolStripButton.Height = CInt(Me._returnMenuToolStripButton.Height * Me.AutoScaleFactor.Height)
        ' Scales the return button by the form's auto-scale factor. For example, a width of 100
        ' with a factor of 1.25 becomes 125.
        Me._returnMenuToolStripButton.Width = CInt(Me._returnMenuToolStripButton.Width * Me.AutoScaleFactor.Width)
        _initializing = False
    End Sub

    ''' <summary>
    ''' The group diagram form is created only on first use of the GroupDiagramForm property, so it
    ''' is closed and disposed only if it exists. Clearing the field makes a later read of the
    ''' property build a fresh one.
    ''' </summary>
    Public Overrides Sub DisposeForm()
        MyBase.DisposeForm()
        If Not (Me._groupDiagramForm Is Nothing) Then
            Me._groupDiagramForm.Close()
            Me._groupDiagramForm.Dispose()
            Me._groupDiagramForm = Nothing
        End If
    End Sub

#Region "Public Property"
    ''' <summary>
    ''' Reads and writes the check state of the show-diagram button. Changing that state raises its
    ''' CheckedChanged handler, which docks or shows the diagram, or hides it.
    ''' </summary>
    Public Property VisibleGroupDiagram() As Boolean
        Get
            Return Me._showGroupDiagramButton.Checked
        End Get
        Set(ByVal value As Boolean)
            Me._showGroupDiagramButton.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses for FormDocked, FormFloated and FormHide
    ''' attach to whichever instance is assigned. Members that use this field instead of the
    ''' property see Nothing until the property has been read once.
    ''' </summary>
    Private WithEvents _groupDiagramForm As GroupDiagramForm = Nothing
    ''' <summary>グループ図フォームを取得します</summary>
    Public ReadOnly Property GroupDiagramForm() As GroupDiagramForm
        Get
            If Me._groupDiagramForm Is Nothing Then
                ' The diagram form is given _diagramPanel as its host, which is the same control
                ' the DiagramContainer property exposes.
                Me._groupDiagramForm = New GroupDiagramForm(Me.Root, _diagramPanel)
            End If
            Return Me._groupDiagramForm
        End Get
    End Property

#End Region
    ''' <summary>
    ''' 分割コンテナのコントロールを取得します
    ''' </summary>
    Public ReadOnly Property SplitContainerControl() As SplitContainer
        Get
            Return _mainSplitContainer
        End Get
    End Property


#Region "Protected Method"
    ''' <summary>Form1の初期化処理</summary>
    Protected Overrides Sub InitializeMainWindow()

    End Sub

    ''' <summary>このコンテナのウインドウを取得します</summary>
    Public Overrides ReadOnly Property ContainerWindow() As Control
        Get
            ' This panel is the one moved between split-container panels when the diagram docks,
            ' floats, shows or hides.
            Return _workPagePanePanel
        End Get
    End Property

    ''' <summary>表示項目選択を有効・無効化する</summary>
    Private Sub SetDisplayItemEnabled()
        ' Applies in the 変更 project mode. A display-item button stays enabled only if its
        ' command's active page key is in the document's ModifyRooms. Only buttons tagged with a
        ' WorkPageCommand are touched, so the labels, the combo box and the tool buttons keep
        ' their state.
        For Each wpbtItem As ToolStripItem In _workPagesToolStrip.Items
            If (TypeOf wpbtItem Is ToolStripButton) AndAlso (Not wpbtItem.Tag Is Nothing) AndAlso (TypeOf wpbtItem.Tag Is WorkPageCommand) Then
                Dim cmd As WorkPageCommand = CType(wpbtItem.Tag, WorkPageCommand)
                Dim wpKey As WorkPageKeys = cmd.GetActiveKey
                wpbtItem.Enabled = _root.ActiveDocument.ModifyRooms.Contains(wpKey)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Decision table for the three edit-mode buttons. With no unit document, all three are
    ''' disabled. With a document but no groups, only add is enabled. Renewal, light-environment and
    ''' both floor-sound documents never allow regrouping. For example, a light-environment document
    ''' with 2 groups gives add and modify enabled and grouping disabled.
    ''' </summary>
    Public Sub RefreshButtonEnabled()
        If Not _activeUnitDocument Is Nothing Then
            ' 新しい設計の登録ボタン
            _addPlanningToolStripButton.Enabled = True
            If (Me._activeUnitDocument.Groups.Count = 0) Then
                ' 入力済設計内容の変更
                _modifyPlanningToolStripButton.Enabled = False
                ' グループの再構成
                _groupingToolStripButton.Enabled = False
            Else
                ' 入力済設計内容の変更
                If TypeOf Me._activeUnitDocument Is DocumentUnitRenewal _
                    OrElse TypeOf Me._activeUnitDocument Is DocumentUnitLightEnvironment _
                    OrElse TypeOf Me._activeUnitDocument Is DocumentUnitSoundHeavyFloor _
                    OrElse TypeOf Me._activeUnitDocument Is DocumentUnitSoundLightFloor Then
                    ' 入力済設計内容の変更
                    _modifyPlanningToolStripButton.Enabled = True
                    ' グループの再構成
                    _groupingToolStripButton.Enabled = False
                Else
                    ' 入力済設計内容の変更
                    _modifyPlanningToolStripButton.Enabled = True
                    ' グループの再構成
                    _groupingToolStripButton.Enabled = True

                End If
            End If
        Else
            ' 新しい設計内容の登録
            _addPlanningToolStripButton.Enabled = False
            ' 入力済設計内容の変更
            _modifyPlanningToolStripButton.Enabled = False
            ' グループの再構成
            _groupingToolStripButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The order matters here. The base class runs first, then the active form and document are
    ''' cached. Next the strip is rebuilt, the button states are set, and the starting edit mode is
    ''' chosen. RefreshButtonEnabled runs last so the mode switch cannot leave the buttons stale.
    ''' Layout is suspended throughout and resumed at the end.
    ''' </summary>
    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
        MyBase.InitializeContainer(newWorkPage)

        'パフォーマンス向上のため、レイアウト処理を行わない
        Me.SuspendLayout()

        ' The button only returns to the menu when the project is 新規 and already evaluated. In
        ' every other case it is labelled as save-and-return.
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 And _root.ActiveDocument.Properties.Evaluated Then
            _returnMenuToolStripButton.Text = "メインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.FolderOpen
        Else
            _returnMenuToolStripButton.Text = "保存してメインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.SaveDocument
        End If

        ' The cast throws if the page's form does not derive from UnitWorkPageFormBase.
        _activeWorkPageForm = CType(newWorkPage.WorkPageForm, UnitWorkPageFormBase)
        _activeUnitDocument = _activeWorkPageForm.ActiveUnitDocument
        _assessItemKey = newWorkPage.AssessItemKey

        ' 評価項目ごとの表示事項（住戸のページを、ページの評価項目ごとに文書の順で）
        Dim itemPages As New Dictionary(Of AssessItemKeys, List(Of WorkPageKeys))
        ' Groups the document's work pages by assessment item, in the order each item first
        ' appears in WorkPages. Each list keeps its pages in document order.
        For Each page As WorkPage In _root.ActiveDocument.WorkPages
            ' Pages with no assessment item, and pages of the 長期使用構造等 item, get no combo box entry
            ' and no button.
            If page.AssessItemKey = AssessItemKeys.None OrElse page.AssessItemKey = AssessItemKeys.長期使用構造等 Then Continue For
            If Not itemPages.ContainsKey(page.AssessItemKey) Then itemPages.Add(page.AssessItemKey, New List(Of WorkPageKeys))
            ' A list is created only when a page is about to be added to it, so every list holds
            ' at least one key. This makes kv.Value(0) below valid.
            itemPages(page.AssessItemKey).Add(page.Key)
        Next

        'ボタンバー生成
        With _workPagesToolStrip.Items
            ' The strip is rebuilt from scratch on every call, labels included.
            .Clear()

            Dim label As New ToolStripLabel("評価項目")
            label.TextAlign = ContentAlignment.MiddleLeft
            label.BackColor = _menuToolStripLabelBackColor
            label.ForeColor = _menuToolStripLabelForeColor
            label.Margin = New Padding(label.Margin.Left, _menuToolStripItemLargeMargin, label.Margin.Right, label.Margin.Bottom)
            label.Padding = New Padding(_menuToolStripItemPaddingAll)
            .Add(label)

            ' 評価項目の選択
            _comboBoxInitializing = True
            ' The SelectedIndexChanged handler is attached only after the initial selection is
            ' made, so that selection does not start a navigation.
            _assessItemComboBox = New ToolStripComboBox
            _assessItemComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            _assessItemComboBox.Width = _menuToolStripItemWidth_Unit - 10
            ' 項目名が欄と一覧の行に収まるよう、フォームの文字の大きさにし、一覧の行を欄の高さにする
            _assessItemComboBox.Font = Me.Font
            ' Makes each drop-down row as tall as the box itself, so item names set in the form's
            ' font fit in both.
            _assessItemComboBox.ComboBox.ItemHeight = _assessItemComboBox.Height
            For Each kv As KeyValuePair(Of AssessItemKeys, List(Of WorkPageKeys)) In itemPages
                ' Each item's command opens the first page of that item, so picking an item in the
                ' combo box lands on its first display page.
                Dim cb As New ComboBoxItem(kv.Key, FixedDatas.AssessItemTypes(kv.Key).Text, _root.Commands.GetCommandFromWorkPageKey(kv.Value(0)))
                _assessItemComboBox.Items.Add(cb)
                ' Preselects the item of the page being shown. If no item matches, the combo box
                ' starts with nothing selected.
                If kv.Key = _assessItemKey Then _assessItemComboBox.SelectedItem = cb
            Next
            AddHandler _assessItemComboBox.SelectedIndexChanged, AddressOf SelectedIndexChanged
            .Add(_assessItemComboBox)
            _comboBoxInitializing = False

            ' The button loop below indexes itemPages with the current page's assessment item key.
            ' That key must be one collected above, or the lookup throws KeyNotFoundException.
            label = New ToolStripLabel("表示事項")
            label.TextAlign = ContentAlignment.MiddleLeft
            label.BackColor = _menuToolStripLabelBackColor
            label.ForeColor = _menuToolStripLabelForeColor
            label.Margin = New Padding(label.Margin.Left, _menuToolStripItemLargeMargin, label.Margin.Right, label.Margin.Bottom)
            label.Padding = New Padding(_menuToolStripItemPaddingAll)
            .Add(label)

            ' 表示事項ごとのボタン
            For Each wpKey As WorkPageKeys In itemPages(_assessItemKey)
                Dim btn As New ToolStripButton(FixedDatas.DisplayItemTypes(wpKey).Text)
                btn.ToolTipText = FixedDatas.DisplayItemTypes(wpKey).Note
                btn.Padding = New Padding(_menuToolStripItemPaddingAll)
                btn.Margin = New Padding(btn.Margin.Left, 0, btn.Margin.Right, btn.Margin.Bottom)
                btn.TextAlign = ContentAlignment.MiddleLeft
                btn.BackColor = _menuToolStripButtonBackColor
                ' Only the button of the page being shown is drawn as checked.
                btn.Checked = (newWorkPage.Key = wpKey)
                ' The Tag holds the page's command. ButtonClicked runs it, and
                ' SetDisplayItemEnabled and buttonEnabledControl_EvaluatItemSelected read its
                ' active key.
                btn.Tag = _root.Commands.GetCommandFromWorkPageKey(wpKey)
                AddHandler btn.Click, AddressOf ButtonClicked
                .Add(btn)
            Next

            ' ページのツールボタン（開口部の登録、室名の登録、低減値の設定、入力方法、入力ガイド、記入例）
            If TypeOf _activeWorkPageForm Is UnitLightEnvironment Then
                ' The opening-registration button is named "_registOpeningButton" because
                ' menuButtonCtrl finds it by that name. The click handlers of these tool buttons
                ' go straight to methods on the light-environment form.
                Dim btn As New ToolStripButton("開口部の登録", My.Resources.RegistOpenings.ToBitmap, AddressOf CType(_activeWorkPageForm, UnitLightEnvironment).RegistOpeningsButtonClicked, "_registOpeningButton")
                btn.Margin = New Padding(btn.Margin.Left, _menuToolStripItemLargeMargin, btn.Margin.Right, btn.Margin.Bottom)
                btn.TextAlign = ContentAlignment.MiddleLeft
                .Add(btn)
                .Add(New ToolStripButton("室名の登録", My.Resources.InputRoomName, AddressOf CType(_activeWorkPageForm, UnitLightEnvironment).RegistRoomNameButtonClicked) With {.TextAlign = ContentAlignment.MiddleLeft})
                .Add(New ToolStripButton("低減値の設定", My.Resources.InputDecreaseValue, AddressOf CType(_activeWorkPageForm, UnitLightEnvironment).DecreaseValueSttingsButtonClicked) With {.TextAlign = ContentAlignment.MiddleLeft})
                .Add(New ToolStripButton("光視環境の設計内容入力方法", Nothing, AddressOf CType(_activeWorkPageForm, UnitLightEnvironment).UseOpenSectionListButtonClicked) With {.TextAlign = ContentAlignment.MiddleLeft})
            ElseIf TypeOf _activeWorkPageForm Is UnitRenewal Then
                ' Renewal pages get a guide button and an example button, both wired to the
                ' renewal form.
                Dim btn As New ToolStripButton("躯体天井高入力ガイド", My.Resources.更新_入力ガイド_16x16, AddressOf CType(_activeWorkPageForm, UnitRenewal).GuideButtonClickEvent)
                btn.Margin = New Padding(btn.Margin.Left, _menuToolStripItemLargeMargin, btn.Margin.Right, btn.Margin.Bottom)
                btn.TextAlign = ContentAlignment.MiddleLeft
                .Add(btn)
                btn = New ToolStripButton("躯体天井高（記入例）", My.Resources.Renewal_sample, AddressOf CType(_activeWorkPageForm, UnitRenewal).ExampleButtonClickEvent)
                btn.TextAlign = ContentAlignment.MiddleLeft
                .Add(btn)
            End If
        End With

        ' 表示事項ボタンの有効・無効
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            ' Enabling follows ModifyRooms in 変更 mode and the selected evaluation items in other
            ' modes. menuButtonCtrl then sets the opening-registration button.
            SetDisplayItemEnabled()
        Else
            buttonEnabledControl_EvaluatItemSelected()
        End If
        menuButtonCtrl()

        ' 設計内容がなければ新しい設計内容の登録、あれば設計内容の変更から始める
        _activeEditModeKey = EditModeKeys.None
        ' _activeEditModeKey is reset to None just above, so the simulated click below skips the
        ' discard prompt. A document with no groups starts in add mode, and one with groups starts
        ' in modify mode.
        If _activeUnitDocument.Groups.Count = 0 Then
            EditModeToolStripButtonClickEvent(_addPlanningToolStripButton, New System.EventArgs)
        Else
            EditModeToolStripButtonClickEvent(_modifyPlanningToolStripButton, New System.EventArgs)
        End If
        RefreshButtonEnabled()

        'レイアウト処理を再開
        Me.ResumeLayout(True)
    End Sub

    ''' <summary>再初期化処理</summary>
    Public Overrides Sub ResetContainer()
        ' Clearing the key means the next InitializeContainer takes the assessment item from its
        ' new work page.
        MyBase.ResetContainer()
        ' 現在選択中住戸
        _assessItemKey = AssessItemKeys.None
    End Sub

    ''' <summary>グループ図フォームのアクティブ・グループを設定します</summary>
    Public Sub RefreshActiveGroup(ByVal gp As Belsara.DocumentObjects.Group)
        ' Only forwards the group when the diagram form already exists. This call does not create
        ' the form.
        If Not Me._groupDiagramForm Is Nothing Then
            Me._groupDiagramForm.SetActiveGroup(gp)
        End If
    End Sub

    ''' <summary>アクティブな入力画面にアクティブ・グループを設定します</summary>
    Public Sub SetActiveGroup(ByVal gp As Belsara.DocumentObjects.Group)
        ' Forwards to the active work page form, so InitializeContainer must have set it.
        _activeWorkPageForm.SetActiveGroup(gp)
    End Sub

#End Region

#Region "Private Method"
    Public Event BeforeMenuButtonClick(ByRef cancel As Boolean)
    Public Event EditModeChanged As EditModeChangedEventHandler
    Public Event ActiveGroupChanged As ActiveGroupChangedEventHandler
    Public Delegate Sub EditModeChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ActiveGroupChangedEventHandler(ByVal newGroup As Belsara.DocumentObjects.Group)

    ''' <summary>
    ''' Flow for returning to the main menu. Renewal pages store their data first. If edits remain,
    ''' the user must confirm discarding them. A floating diagram is hidden, groups are optimized,
    ''' and the splitter width is saved. Finally the assessment item is cleared and WorkPages is
    ''' asked to return to the menu.
    ''' </summary>
    Private Sub ReturnButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _activeWorkPageForm Is Nothing Then
            ' StorePage runs before the IsEdited check, so for renewal pages IsEdited reflects the
            ' state after storing.
            If (TypeOf Me._activeWorkPageForm Is UnitRenewal) Then
                Me._activeWorkPageForm.StorePage()
            End If
        End If
        If _activeWorkPageForm.IsEdited Then
            If MessageBox.Show("編集中の内容はキャンセルされますがよろしいですか?", _
               Application.ProductName, _
               MessageBoxButtons.YesNo, _
               MessageBoxIcon.Exclamation, _
               MessageBoxDefaultButton.Button2) _
              <> Windows.Forms.DialogResult.Yes Then
                ' Answering anything but Yes, including the default No, leaves the page untouched.
                Return
            Else
                ' The same ResetPage and SaveControlValues pair appears in ButtonClicked before
                ' the page is left.
                _activeWorkPageForm.ResetPage()
                _activeWorkPageForm.SaveControlValues()
            End If
        End If
        ' A docked diagram lives inside this container and is left as it is. Only a floating one
        ' is hidden explicitly.
        If Me._groupDiagramForm.Docked = False Then
            Me._groupDiagramForm.Hide()
        End If
        _activeWorkPageForm.PerformGroupOptimization()
        _root.AppConfig.DiagramSplitterPaneWidth = _unitSplitContainer.SplitterDistance
        ' Cleared so a later InitializeContainer does not carry over the old assessment item.
        _assessItemKey = AssessItemKeys.None
        _root.ActiveDocument.WorkPages.ReturnMainMenu()
    End Sub

    ''' <summary>
    ''' Handles a display-item button. Only buttons whose Tag is a Command react. After an optional
    ''' discard confirmation, it saves the diagram splitter width, optimizes groups, and runs the
    ''' command. CancelStorePage is true only for the duration of the Click. Then it refreshes the
    ''' main window title and the diagram's group list.
    ''' </summary>
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim btn As ToolStripButton = CType(sender, ToolStripButton)
        If TypeOf btn.Tag Is Command Then
            If _activeWorkPageForm.IsEdited Then
                If MessageBox.Show("表示事項を変更すると編集中の内容はキャンセルされます。" & vbCrLf & _
                                   "よろしいですか?", _
                                   Application.ProductName, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Exclamation, _
                                   MessageBoxDefaultButton.Button2) _
                  <> Windows.Forms.DialogResult.Yes Then
                    Return
                Else
                    _activeWorkPageForm.ResetPage()
                    _activeWorkPageForm.SaveControlValues()
                End If
            End If
            _root.AppConfig.DiagramSplitterPaneWidth = _unitSplitContainer.SplitterDistance
            _activeWorkPageForm.PerformGroupOptimization()
            _activeWorkPageForm.CancelStorePage = True
            ' Running the command is what moves to the other page. The strip's own state is
            ' rebuilt by the next InitializeContainer call.
            CType(btn.Tag, Command).Click()
            _activeWorkPageForm.CancelStorePage = False
            _root.MainWindow.RefreshTitle()
            _groupDiagramForm.RefreshGroupList()
        End If
    End Sub

    ''' <summary>
    ''' Handles a new combo box choice. Unlike ButtonClicked, groups are optimized and the splitter
    ''' width is saved before the user is asked about pending edits. So both happen even if the user
    ''' then cancels.
    ''' </summary>
    Private Sub SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If _comboBoxInitializing Then Return
        _activeWorkPageForm.PerformGroupOptimization()
        _root.AppConfig.DiagramSplitterPaneWidth = _unitSplitContainer.SplitterDistance
        Dim cmd As Belsara.CommandObjects.Command
        If _activeWorkPageForm.IsEdited Then
            If MessageBox.Show("評価項目を切り替えると編集中の内容はキャンセルされます。" & vbCrLf & _
                               "よろしいですか?", _
                               Application.ProductName, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button2) _
              <> Windows.Forms.DialogResult.Yes Then

                ' On cancel, the selection is put back to the item of the page still shown. The
                ' flag makes that programmatic reselection return early from this same handler
                ' instead of navigating.
                Me._comboBoxInitializing = True
                For Each cb As ComboBoxItem In _assessItemComboBox.Items
                    If cb.AssessItemKey = Me._root.ActiveWorkPage.AssessItemKey Then
                        _assessItemComboBox.SelectedItem = cb
                        Exit For
                    End If
                Next
                Me._comboBoxInitializing = False
                Exit Sub
            End If
        End If
        With CType(sender, ToolStripComboBox)
            ' Every combo box entry is a ComboBoxItem, so the cast holds for whatever was
            ' selected.
            cmd = CType(.SelectedItem, ComboBoxItem).LinkedCommand
        End With
        ' Same CancelStorePage bracket as in ButtonClicked, set only while the item's command
        ' runs.
        _activeWorkPageForm.CancelStorePage = True
        cmd.Click()
        _activeWorkPageForm.CancelStorePage = False
        _root.MainWindow.RefreshTitle()
    End Sub

    Public ReadOnly Property DiagramContainer() As Control
        Get
            Return _diagramPanel
        End Get
    End Property

    ''' <summary>
    ''' When the diagram docks, the unit split container moves into the right panel of the main
    ''' splitter and is shown. The work page panel moves into its first pane. Focus then returns to
    ''' this container.
    ''' </summary>
    Private Sub _groupDiagramForm_FormDocked() Handles _groupDiagramForm.FormDocked
        Me.SuspendLayout()
        _unitSplitContainer.Parent = _mainSplitContainer.Panel2
        _unitSplitContainer.Visible = True
        _workPagePanePanel.Parent = _unitSplitContainer.Panel1

        Me.ResumeLayout(True)
        ' メインウインドウにフォーカスを当てる
        Me.Focus()

    End Sub

    ''' <summary>
    ''' Reverses the docked layout. The work page panel goes back directly into the main splitter's
    ''' right panel, and the unit split container is hidden.
    ''' </summary>
    Private Sub _groupDiagramForm_FormFloated() Handles _groupDiagramForm.FormFloated
        Me.SuspendLayout()
        _workPagePanePanel.Parent = _mainSplitContainer.Panel2
        _unitSplitContainer.Visible = False
        Me.ResumeLayout(True)
    End Sub

#End Region

#Region "Public Method"
    ''' <summary>
    ''' The setter maps a mode to its button and simulates a click. Any other value, such as None,
    ''' does nothing. The key is reset first, so setting the current mode again still re-runs the
    ''' switch and never shows the discard prompt.
    ''' </summary>
    Public Property EditMode() As EditModeKeys
        Get
            Return _activeEditModeKey
        End Get
        Set(ByVal value As EditModeKeys)
            Dim tsb As ToolStripButton = Nothing
            Select Case value
                Case EditModeKeys.設計内容の入力
                    tsb = Me._addPlanningToolStripButton
                Case EditModeKeys.設計内容の変更
                    tsb = Me._modifyPlanningToolStripButton
                Case EditModeKeys.グループの分類
                    tsb = Me._groupingToolStripButton
            End Select
            If Not tsb Is Nothing Then
                ' モードをキーを初期化(次の処理でモードが切り替わるようにする)
                _activeEditModeKey = EditModeKeys.None
                ' メニューのボタンをクリック
                EditModeToolStripButtonClickEvent(tsb, New System.EventArgs)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Uses the field, not the lazy property, so the diagram form must already exist.
    ''' </summary>
    Public Sub RefreshGroupList()
        _groupDiagramForm.RefreshGroupList()
        ' ボタンの不能
        RefreshButtonEnabled()
    End Sub
#End Region

#Region "EditModeChange"
    ''' <summary>
    ''' The discard prompt appears only when leaving add or modify mode with pending edits.
    ''' Switching from None or from grouping never asks. The branch that matches the sender sets the
    ''' checked buttons and the show-diagram toggle. Add and modify also save the control values.
    ''' The chosen mode is then copied to _root.EditMode and pushed to the diagram and the work page
    ''' form.
    ''' </summary>
    Private Sub EditModeToolStripButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        If (_activeEditModeKey <> EditModeKeys.None) And (_activeEditModeKey <> EditModeKeys.グループの分類) Then
            If _activeWorkPageForm.IsEdited() Then
                If MessageBox.Show("モードを切り替えると編集中の内容はキャンセルされます。" + vbCrLf + _
                                   "よろしいですか?", _
                                   Application.ProductName, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Exclamation, _
                                   MessageBoxDefaultButton.Button2) _
                  <> Windows.Forms.DialogResult.Yes Then
                    Return
                End If
            End If
        End If

        If sender Is Me._addPlanningToolStripButton Then
            _activeEditModeKey = EditModeKeys.設計内容の入力
            _addPlanningToolStripButton.Checked = True
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = False
            ' 編集モード変更時に値を保存
            _activeWorkPageForm.SaveControlValues()
            _showGroupDiagramButton.Enabled = True

        ElseIf sender Is Me._modifyPlanningToolStripButton Then
            _activeEditModeKey = EditModeKeys.設計内容の変更

            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = True
            _groupingToolStripButton.Checked = False
            ' 編集モード変更時に値を保存
            _activeWorkPageForm.SaveControlValues()
            _showGroupDiagramButton.Enabled = True

        ElseIf sender Is Me._groupingToolStripButton Then
            _activeEditModeKey = EditModeKeys.グループの分類

            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = True
            ' In grouping mode the toggle is disabled and forced on. If it was off, this raises
            ' CheckedChanged, which shows the diagram, and the user cannot hide it while grouping.
            _showGroupDiagramButton.Enabled = False
            _showGroupDiagramButton.Checked = True
        Else
            ' Reached only when the sender is none of the three buttons. The mode becomes None and
            ' all three are unchecked.
            _activeEditModeKey = EditModeKeys.None
            _addPlanningToolStripButton.Checked = False
            _modifyPlanningToolStripButton.Checked = False
            _groupingToolStripButton.Checked = False
            _showGroupDiagramButton.Enabled = False

        End If
        ' 入力画面が参照する編集モード
        _root.EditMode = _activeEditModeKey
        ' The diagram form is reached through the field here, so it must have been created through
        ' the GroupDiagramForm property before any mode switch.
        If Not _activeWorkPageForm Is Nothing Then
            _groupDiagramForm.EditModeChanged(_activeEditModeKey)
            ' 割り当て変更
            If _activeEditModeKey = EditModeKeys.グループの分類 Then
                ' group grid change parent
                _groupDiagramForm._diagramPanePanel.Parent = _activeWorkPageForm.WorkArea

                ' In grouping mode the diagram's pane is moved into the form's work area in place
                ' of the hidden document area. Other modes only make the document area visible
                ' again.
                _activeWorkPageForm.DocumentWorkArea.Visible = False
            Else
                _activeWorkPageForm.DocumentWorkArea.Visible = True
            End If
            ' 編集モードが変更されたことを通知
            _activeWorkPageForm.EditModeChanged(Me, _activeEditModeKey)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Five group-related topics are always added. Further topics depend on the active page key.
    ''' Any key not listed falls to the sound branch. There, 界壁 and 外壁開口部 get one topic each, and
    ''' every other key gets both the heavy-floor and light-floor topics. For example, 住戸_音_重量床 ends
    ''' in that inner Case Else.
    ''' </summary>
    Protected Overrides Sub SetHelpIndexes()
        MyBase.SetHelpIndexes()

        With Me.HelpIndexForm
            .AddItem(HelpTopicIDs.グループ分類, "")
            .AddItem(HelpTopicIDs.グループ分けの概要, "")
            .AddItem(HelpTopicIDs.新しい設計内容の登録, "")
            .AddItem(HelpTopicIDs.入力済設計内容の変更, "")
            .AddItem(HelpTopicIDs.グループ割り当ての変更, "")
            Select Case _root.ActiveWorkPage.Key
                Case WorkPageKeys.住戸_火災_感知警報_自住戸
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.感知警報装置設置等級_自住戸火災時, "感知警報装置設置等級(自住戸火災時)")
                Case WorkPageKeys.住戸_火災_感知警報_他住戸
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.感知警報装置設置等級_他住戸等火災時, "感知警報装置設置等級(他住戸火災時)")

                Case WorkPageKeys.住戸_火災_排煙形式
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.避難安全対策_他住戸等火災時_排煙形式, "避難安全対策(排煙形式)")

                Case WorkPageKeys.住戸_火災_平面形状
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.避難安全対策_他住戸等火災時_平面形状, "避難安全対策(平面形状)")

                Case WorkPageKeys.住戸_火災_脱出対策
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.脱出対策_火災時, "脱出対策")

                Case WorkPageKeys.住戸_火災_耐火等級
                    .AddItem(HelpTopicIDs.火災時の安全_住戸, "")
                    .AddItem(HelpTopicIDs.耐火等級_界壁及び界床, "耐火等級")
                Case WorkPageKeys.住戸_維持管理
                    .AddItem(HelpTopicIDs.維持管理対策等級_専用配管, "維持管理対策等級(専用配管)")

                Case WorkPageKeys.住戸_更新対策
                    .AddItem(HelpTopicIDs.更新対策_住戸, "更新対策(住戸専用部)")

                Case WorkPageKeys.住戸_温熱環境_断熱性能
                    .AddItem(HelpTopicIDs.断熱等性能等級, "断熱等性能等級")

                Case WorkPageKeys.住戸_温熱環境_一次エネ
                    .AddItem(HelpTopicIDs.一次エネルギー消費量等級, "一次エネルギー消費量等級")

                Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                    .AddItem(HelpTopicIDs.空気環境, "")
                    .AddItem(HelpTopicIDs.ホルムアルデヒド対策_内装及び天井裏等, "ホルムアルデヒド対策")
                Case WorkPageKeys.住戸_空気_換気
                    .AddItem(HelpTopicIDs.空気環境, "")
                    .AddItem(HelpTopicIDs.換気対策, "換気対策")

                Case WorkPageKeys.住戸_光視環境
                    .AddItem(HelpTopicIDs.光視環境_単純開口率_方位別開口比, "光視環境 単純開口率、方位別開口比")
                    .AddItem(HelpTopicIDs.開口部の登録, "")
                    .AddItem(HelpTopicIDs.室名の登録, "")
                    .AddItem(HelpTopicIDs.低減値の設定_光視, "低減値の設定")

                Case WorkPageKeys.住戸_高齢者_専用
                    .AddItem(HelpTopicIDs.高齢者等への配慮_専用部分, "高齢者等への配慮(専用部分)")

                Case WorkPageKeys.住戸_高齢者_共用
                    .AddItem(HelpTopicIDs.高齢者等への配慮_共用部分, "高齢者等への配慮(共用部分)")
                Case WorkPageKeys.住戸_防犯
                    .AddItem(HelpTopicIDs.防犯, "開口部の侵入防止対策")

                Case Else
                    .AddItem(HelpTopicIDs.音環境, "")
                    Select Case _root.ActiveWorkPage.Key
                        Case WorkPageKeys.住戸_音_界壁
                            .AddItem(HelpTopicIDs.等価損失等級_界壁, "等価損失等級(界壁)")
                        Case WorkPageKeys.住戸_音_外壁開口部
                            .AddItem(HelpTopicIDs.等価損失等級_外壁開口部, "等価損失等級(外壁開口部)")
                        Case Else
                            .AddItem(HelpTopicIDs.重量床, "")
                            .AddItem(HelpTopicIDs.重量床衝撃音対策等級, "重量床衝撃音対策等級")
                            .AddItem(HelpTopicIDs.相当スラブ厚, "相当スラブ厚")
                            .AddItem(HelpTopicIDs.相当スラブ厚_木造, "相当スラブ厚(木造)")
                            .AddItem(HelpTopicIDs.軽量床, "")
                            .AddItem(HelpTopicIDs.軽量床衝撃音対策等級, "軽量床衝撃音対策等級")
                            .AddItem(HelpTopicIDs.軽量床衝撃音レベル低減量, "軽量床衝撃音レベル低減量")

                    End Select

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the diagram form exists. When checked and docked, it rebuilds the same
    ''' layout as FormDocked, then refreshes the group list before showing the form. When unchecked
    ''' and docked, it restores the FormFloated layout before hiding.
    ''' </summary>
    Private Sub _showGroupDiagramButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _showGroupDiagramButton.CheckedChanged
        If Not Me._groupDiagramForm Is Nothing Then
            If _showGroupDiagramButton.Checked Then
                If _groupDiagramForm.Docked Then
                    _unitSplitContainer.Parent = _mainSplitContainer.Panel2
                    _unitSplitContainer.Visible = True
                    _workPagePanePanel.Parent = _unitSplitContainer.Panel1
                End If
                ' 最新の状態に更新してから表示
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
    ''' Keeps the toggle in step when the diagram hides itself, and saves whether it was floating
    ''' when it hid. Unchecking the toggle re-enters the CheckedChanged handler through its
    ''' unchecked path.
    ''' </summary>
    Private Sub _groupDiagramForm_FormHide() Handles _groupDiagramForm.FormHide
        _showGroupDiagramButton.Checked = False
        _root.AppConfig.FloatGroupDiagramForm = Not _groupDiagramForm.Docked
    End Sub

    ''' <summary>
    ''' Pins the description panel to the bottom of the main splitter's left panel at full width.
    ''' For example, with a client height of 600 and a panel height of 150, the panel's top is 450.
    ''' </summary>
    Private Sub _workPagesToolStrip_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workPagesToolStrip.Resize
        'プログラムツリー表示領域
        _descriptionContainerPanel.Size = New Size(_mainSplitContainer.Panel1.ClientSize.Width, _descriptionContainerPanel.Height)
        _descriptionContainerPanel.Location = New Point(Me._workPagesToolStrip.Left, _mainSplitContainer.Panel1.ClientSize.Height - Me._descriptionContainerPanel.Height)
    End Sub

    Public ReadOnly Property DescriptionContainer() As Panel
        Get
            'プログラムツリー表示領域
            Return _descriptionContainerPanel
        End Get
    End Property

    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved
        If Not Me._initializing Then
            ' Only moves made after construction are saved as the menu splitter width.
            Me._root.AppConfig.MenuSplitterPaneWidth = _mainSplitContainer.SplitterDistance
        End If
    End Sub

    ''' <summary>フォームのLoadイベントハンドラ</summary>
    Private Sub DwellingUnitContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A saved width of 0 or less counts as unset, and the designer's splitter distance is
        ' kept.
        If Me._root.AppConfig.MenuSplitterPaneWidth > 0 Then
            Me._mainSplitContainer.SplitterDistance = Me._root.AppConfig.MenuSplitterPaneWidth
        End If
        If Me._root.AppConfig.DiagramSplitterPaneWidth > 0 Then
            Me._unitSplitContainer.SplitterDistance = Me._root.AppConfig.DiagramSplitterPaneWidth
        End If

    End Sub

    ''' <summary>ウインドウ作成時の制御</summary>
    ''' <param name="value">切替位置</param>
    ''' <remarks></remarks>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        ' Same rule as the Load handler: non-positive widths leave the current distances in place.
        If value > 0 Then
            Me._mainSplitContainer.SplitterDistance = value
        End If
        If Me._root.AppConfig.DiagramSplitterPaneWidth > 0 Then
            Me._unitSplitContainer.SplitterDistance = Me._root.AppConfig.DiagramSplitterPaneWidth
        End If
    End Sub

    ''' <summary>
    ''' メニューボタンの制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub menuButtonCtrl()
        ' 新規変更以外は開口リストを作らない
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 OrElse _
           _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            ' Runs only in 新規 or 変更 project modes. It finds the button named
            ' "_registOpeningButton" and enables it when UseOpenSectionListMode is Use or Free. It
            ' stops at the first match. Pages without that button leave the strip unchanged.
            For Each wpbtItem As ToolStripItem In _workPagesToolStrip.Items
                If wpbtItem.Name = "_registOpeningButton" Then
                    If _root.ActiveDocument.Properties.UseOpenSectionListMode = Belsara.DocumentObjects.UseOpenSectionListKeys.Use OrElse _
                       _root.ActiveDocument.Properties.UseOpenSectionListMode = Belsara.DocumentObjects.UseOpenSectionListKeys.Free Then
                        wpbtItem.Enabled = True
                    Else
                        wpbtItem.Enabled = False
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>評価項目選択時にボタンを有効にする</summary>
    Private Sub buttonEnabledControl_EvaluatItemSelected()
        ' Maps each display-item button's page key to an evaluation item key. Both 排煙形式 and 平面形状
        ' map to 火災2_3, and both light-environment keys map to 光視7_1. Keys not listed, such as
        ' 住戸_維持管理, stay None and keep their current Enabled state.
        For Each wpbtItem As ToolStripItem In _workPagesToolStrip.Items
            If (TypeOf wpbtItem Is ToolStripButton) AndAlso (Not wpbtItem.Tag Is Nothing) AndAlso (TypeOf wpbtItem.Tag Is WorkPageCommand) Then
                Dim cmd As WorkPageCommand = CType(wpbtItem.Tag, WorkPageCommand)
                Dim wpKey As WorkPageKeys = cmd.GetActiveKey
                Dim evItKey As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None
                Select Case wpKey
                    Case WorkPageKeys.住戸_火災_感知警報_自住戸 : evItKey = EvaluationItemTypeKeys.火災2_1
                    Case WorkPageKeys.住戸_火災_感知警報_他住戸 : evItKey = EvaluationItemTypeKeys.火災2_2
                    Case WorkPageKeys.住戸_火災_排煙形式 : evItKey = EvaluationItemTypeKeys.火災2_3
                    Case WorkPageKeys.住戸_火災_平面形状 : evItKey = EvaluationItemTypeKeys.火災2_3
                    Case WorkPageKeys.住戸_火災_脱出対策 : evItKey = EvaluationItemTypeKeys.火災2_4
                    Case WorkPageKeys.住戸_火災_耐火等級 : evItKey = EvaluationItemTypeKeys.火災2_7
                    Case WorkPageKeys.住戸_更新対策 : evItKey = EvaluationItemTypeKeys.維持4_4
                        ' 断熱5_1
                    Case WorkPageKeys.住戸_温熱環境_断熱性能 : evItKey = EvaluationItemTypeKeys.温熱5_1
                    Case WorkPageKeys.住戸_温熱環境_一次エネ : evItKey = EvaluationItemTypeKeys.温熱5_2
                        ' 換気6_1
                    Case WorkPageKeys.住戸_空気_ホルムアルデヒド : evItKey = EvaluationItemTypeKeys.空気6_1
                    Case WorkPageKeys.住戸_空気_換気 : evItKey = EvaluationItemTypeKeys.空気6_2
                        ' 関連7_1
                    Case WorkPageKeys.住戸_光視環境, WorkPageKeys.住戸_光視_開口部 : evItKey = EvaluationItemTypeKeys.光視7_1
                        ' 高齢等9_1
                    Case WorkPageKeys.住戸_高齢者_専用 : evItKey = EvaluationItemTypeKeys.高齢9_1
                    Case WorkPageKeys.住戸_高齢者_共用 : evItKey = EvaluationItemTypeKeys.高齢9_2
                        ' 防犯10_1
                    Case WorkPageKeys.住戸_防犯 : evItKey = EvaluationItemTypeKeys.防犯10_1
                        ' 音8_1
                    Case WorkPageKeys.住戸_音_重量床 : evItKey = EvaluationItemTypeKeys.音8_1
                    Case WorkPageKeys.住戸_音_軽量床 : evItKey = EvaluationItemTypeKeys.音8_2
                    Case WorkPageKeys.住戸_音_界壁 : evItKey = EvaluationItemTypeKeys.音8_3
                    Case WorkPageKeys.住戸_音_外壁開口部 : evItKey = EvaluationItemTypeKeys.音8_4
                End Select
                ' In 新規 mode a button follows whether its evaluation item is selected. In 建設 and
                ' 変更建設 modes it follows ModifyRooms, but only when ModifyRooms is not empty. In
                ' any other mode the button is left as it is.
                If evItKey <> EvaluationItemTypeKeys.None Then
                    Select Case _root.ActiveDocument.Properties.ProjectFileMode
                        Case ProjectFileModeKeys.新規
                            wpbtItem.Enabled = _root.ActiveDocument.CheckEvaluationItemSelected(evItKey)
                        Case ProjectFileModeKeys.建設, ProjectFileModeKeys.変更建設
                            If _root.ActiveDocument.ModifyRooms.Count > 0 Then
                                wpbtItem.Enabled = _root.ActiveDocument.ModifyRooms.Contains(wpKey)
                            End If
                    End Select
                End If
            End If
        Next
    End Sub
End Class
End Namespace
