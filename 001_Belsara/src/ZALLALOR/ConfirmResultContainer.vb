' Hosts the result-confirmation work pages in a panel beside a menu strip, and rebuilds that strip
' each time a new work page is shown. Each menu button carries a Command in its Tag, and clicking
' it runs that command. The splitter width is saved to and restored from the app config, and the
' _initializing flag keeps designer setup from overwriting the saved value. A handler on the
' active document's work-page change shows the order selector only while a
' ConfirmResultSelfEvaluationUnit page is active. Radio-button choices reach that page through the
' OrderChanged event.
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class ConfirmResultContainer
    Inherits ContainerFormBase

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    ''' <summary>
    ''' Subscribes to active work-page changes before the controls exist, so the order panel can be
    ''' synced whenever the document switches pages.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        AddHandler _root.ActiveDocument.WorkPages.ActiveItemChanged, AddressOf OnActiveItemChanged

        ' While this is True, SplitterMoved events raised by InitializeComponent are ignored, so
        ' the designer's splitter distance does not replace the width stored in AppConfig.
        _initializing = True

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ' Each strip gets its own renderer and colour table instance.
        _mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)
        workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        ' The fixed return button on the main strip goes back to the main menu, the same action as
        ' an untagged button on the work-page strip.
        AddHandler _returnMenuToolStripButton.Click, AddressOf ReturnButtonClicked
        AddHandler _helpToolStripButton.Click, AddressOf HelpToolStripButtonClickEvent

        _initializing = False

    End Sub

    ''' <summary>
    ''' コンテナ本体のコントロールを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
        Get
            ' Work pages are placed into this panel, not into the form itself.
            Return Me._workPagePanePanel
        End Get
    End Property

    ''' <summary>
    ''' 必要に応じて、コンテナの構成を各ページに合わせて変更します
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
        ' Lets the base class run first, then replaces every item on the work-page strip with a
        ' separator, a caption label and three page buttons.
        MyBase.InitializeContainer(newWorkPage)

        Me.SuspendLayout()

        Dim button As ToolStripButton
        Dim label As ToolStripLabel
        Dim split As ToolStripSeparator
        Dim item As ToolStripItem
        With Me._workPagesToolStrip.Items
            label = Nothing
            button = Nothing
            split = Nothing

            ' Clearing first means the loop at the end attaches Click handlers only to the new
            ' buttons, once per rebuild.
            .Clear()

            ' The separator and label use the large top margin, while the buttons below use a top
            ' margin of 0, so the buttons stack tightly under the caption.
            split = New ToolStripSeparator
            With split
                .Margin = New Padding(.Margin.Left, _menuToolStripItemLargeMargin, .Margin.Right, .Margin.Bottom)
            End With
            .Add(split)

            label = New ToolStripLabel("処理の選択")
            With label
                .TextAlign = Global.System.Drawing.ContentAlignment.MiddleLeft
                .BackColor = _menuToolStripLabelBackColor
                .ForeColor = _menuToolStripLabelForeColor
                .AutoSize = True
                .Margin = New Padding(.Margin.Left, _menuToolStripItemLargeMargin, .Margin.Right, .Margin.Bottom)
                .Padding = New Padding(_menuToolStripItemPaddingAll)
            End With
            .Add(label)

            '中身を変える
            button = New ToolStripButton
            With button
                ' In 建設 or 変更建設 project mode the caption is a fixed string; in any other mode it
                ' comes from the FixedDatas display item for the page. The tooltip always comes
                ' from FixedDatas.
                If Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or
                Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                    .Text = "評価一覧表(住棟)"
                Else
                    .Text = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_自己評価一覧_住棟).Text
                End If
                .ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_自己評価一覧_住棟).Note
                .AutoSize = True
                .Padding = New Padding(_menuToolStripItemPaddingAll)
                .Margin = New Padding(.Margin.Left, 0, .Margin.Right, .Margin.Bottom)
                .TextAlign = Global.System.Drawing.ContentAlignment.MiddleLeft
                .BackColor = _menuToolStripButtonBackColor
                ' Only the button whose key equals the newly shown page is checked; if the page is
                ' none of these three, no button is highlighted.
                If newWorkPage.Key = WorkPageKeys.結果確認_自己評価一覧_住棟 Then
                    .Checked = True
                End If
                ' ButtonClicked reads this Tag back and runs the command; a Nothing tag makes the
                ' loop below wire the button to ReturnButtonClicked instead.
                .Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.結果確認_自己評価一覧_住棟)
            End With
            .Add(button)

            '中身を変える
            button = New ToolStripButton
            With button
                If Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or
                Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                    .Text = "評価一覧表(住戸)"
                Else
                    .Text = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_自己評価一覧_住戸).Text
                End If
                .ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_自己評価一覧_住戸).Note
                .Padding = New Padding(_menuToolStripItemPaddingAll)
                .Margin = New Padding(.Margin.Left, 0, .Margin.Right, .Margin.Bottom)
                .TextAlign = Global.System.Drawing.ContentAlignment.MiddleLeft
                .BackColor = _menuToolStripButtonBackColor
                If newWorkPage.Key = WorkPageKeys.結果確認_自己評価一覧_住戸 Then
                    .Checked = True
                End If
                .Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.結果確認_自己評価一覧_住戸)
            End With
            .Add(button)

            button = New ToolStripButton
            With button
                If Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or
                Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                    .Text = "印刷"
                Else
                    .Text = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_印刷).Text
                End If
                .ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_印刷).Note
                .Padding = New Padding(_menuToolStripItemPaddingAll)
                .Margin = New Padding(.Margin.Left, 0, .Margin.Right, .Margin.Bottom)
                .TextAlign = Global.System.Drawing.ContentAlignment.MiddleLeft
                .BackColor = _menuToolStripButtonBackColor
                If newWorkPage.Key = WorkPageKeys.結果確認_印刷 Then
                    .Checked = True
                End If
                .Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.結果確認_印刷)
            End With
            .Add(button)

            ' Labels and separators are skipped, so only buttons get Click handlers.
            For Each item In _workPagesToolStrip.Items
                If TypeOf item Is ToolStripButton Then
                    If item.Tag Is Nothing Then
                        AddHandler CType(item, ToolStripButton).Click, AddressOf ReturnButtonClicked
                    Else
                        AddHandler CType(item, ToolStripButton).Click, AddressOf ButtonClicked
                    End If
                End If
            Next
        End With

        ' Passing True performs the layout held back since SuspendLayout, once, after all items
        ' are in place.
        Me.ResumeLayout(True)

    End Sub

    Private Sub ReturnButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Me._root.ActiveDocument.WorkPages.ReturnMainMenu()
        Return

    End Sub

    ''' <summary>
    ''' Ignores buttons whose Tag is not a Command. Layout is suspended while the command runs, and
    ''' the main window title is refreshed afterwards to reflect the page change.
    ''' </summary>
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim button As ToolStripButton
        button = CType(sender, ToolStripButton)
        If TypeOf button.Tag Is Command Then
            Me.SuspendLayout()
            CType(button.Tag, Command).Click()
            _root.MainWindow.RefreshTitle()
            Me.ResumeLayout(True)
        End If

    End Sub

    ''' <summary>
    ''' Adds this area's help topics after the base entries, in display order, each with an empty
    ''' second argument.
    ''' </summary>
    Protected Overrides Sub SetHelpIndexes()

        MyBase.SetHelpIndexes()

        With Me.HelpIndexForm
            .AddItem(HelpTopicIDs.結果確認, "")
            .AddItem(HelpTopicIDs.自己評価一覧_住棟, "")
            .AddItem(HelpTopicIDs.自己評価一覧_住戸, "")
            .AddItem(HelpTopicIDs.印刷_トップ, "")
            .AddItem(HelpTopicIDs.PDF出力, "")
            .AddItem(HelpTopicIDs.印刷プレビュー, "")
            .AddItem(HelpTopicIDs.印刷プレビュー_グループ分類図, "")
            .AddItem(HelpTopicIDs.印刷プレビュー_自己評価一覧, "")
            .AddItem(HelpTopicIDs.印刷, "")
        End With

    End Sub

    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved

        ' Skips saving during construction; after that, every user drag stores the new distance.
        If _initializing Then Exit Sub
        _root.AppConfig.MenuSplitterPaneWidth = _mainSplitContainer.SplitterDistance

    End Sub
    Private Sub ConfirmResultContainer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A stored width of 0 or less is treated as unset, and the designer distance is kept.
        If _root.AppConfig.MenuSplitterPaneWidth > 0 Then
            _mainSplitContainer.SplitterDistance = _root.AppConfig.MenuSplitterPaneWidth
        End If
    End Sub
    ''' <summary>
    ''' Applies the same positive-only rule as the Load handler.
    ''' </summary>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        If value > 0 Then
            _mainSplitContainer.SplitterDistance = value
        End If
    End Sub

    ''' <summary>
    ''' The argument is True when _orderRadioButton2 (the 住戸番号 order) is selected and False for
    ''' _orderRadioButton1.
    ''' </summary>
    Public Event OrderChanged(ByVal isOrderTypeUnit As Boolean)

    Private Sub _orderRadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _orderRadioButton1.CheckedChanged, _orderRadioButton2.CheckedChanged

        ' Switching from button 1 to button 2 raises CheckedChanged twice: once for button 1 being
        ' unchecked and once for button 2. Only the checked sender raises OrderChanged, here with
        ' True.
        If CType(sender, RadioButton).Checked Then
            RaiseEvent OrderChanged(sender Is _orderRadioButton2)
        End If

    End Sub

    Private _initializing As Boolean = False

    ''' <summary>
    ''' 並び順の選択は住戸の自己評価一覧を表示している間だけ見せ、選んだ順をそのページに伝えます。
    ''' </summary>
    Private Sub OnActiveItemChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim page As WorkPage = _root.ActiveDocument.WorkPages.ActiveItem
        Dim unitPage As ConfirmResultSelfEvaluationUnit = Nothing
        ' If there is no active page, or its form is another type, unitPage stays Nothing and the
        ' order panel is hidden.
        If page IsNot Nothing Then unitPage = TryCast(page.WorkPageForm, ConfirmResultSelfEvaluationUnit)
        _orderPanel.Visible = unitPage IsNot Nothing
        If unitPage IsNot Nothing Then
            ' Detaching before the radio buttons are set stops the page from receiving its own
            ' stored order back as a change. Re-adding afterwards also prevents duplicate
            ' subscriptions when the page is activated again.
            RemoveHandler OrderChanged, AddressOf unitPage.OnOrderChanged
            ' Syncs the radios from the document's saved RoomOrderType; button 1 is set to the
            ' opposite, so exactly one ends up checked.
            _orderRadioButton2.Checked = (_root.ActiveDocument.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号)
            _orderRadioButton1.Checked = Not _orderRadioButton2.Checked
            AddHandler OrderChanged, AddressOf unitPage.OnOrderChanged
        End If
    End Sub

End Class
End Namespace
