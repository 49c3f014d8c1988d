' Hosts the building-level work pages and builds the left-hand tool strip of page buttons.
' InitializeContainer clears and refills that strip, storing each page's Command in the button's
' Tag. Every click goes through the cancellable BeforeMenuButtonClick event first, then either
' runs the Command or returns to the main menu. The menu splitter width is kept in AppConfig: Load
' and SetMenuSplitterPaneWidth apply it, SplitterMoved saves it back, and _initializing stops
' saving while the constructor runs.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.CommandObjects

Namespace ZALLALOR
Public Class BuildingContainer
    Inherits ContainerFormBase

    ''' <summary>
    ''' Cancel is passed ByRef, so any subscriber that sets it to True stops both the return to the
    ''' main menu and the command run by a page button.
    ''' </summary>
    Public Event BeforeMenuButtonClick(ByRef cancel As Boolean)
    ''' <summary>
    ''' Set only in InitializeContainer, to the last button added (the 住棟_更新対策 one).
    ''' </summary>
    Private _bottomToomButton As System.Windows.Forms.ToolStripButton = Nothing


#Region "コンストラクタ"

    ''' <summary>
    ''' This constructor only runs the designer setup: no root, renderers or click handlers are
    ''' attached, so the return and help buttons do nothing here.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This is the working constructor; the base class gets the root and container key before any
    ''' control exists.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' Raised before InitializeComponent so that splitter moves made while the designer lays
        ' out controls are not written to AppConfig by _mainSplitContainer_SplitterMoved.
        _initializing = True

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me._mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
#If ALTERTROLLER Then
#Else
        ' When ALTERTROLLER is defined, the strip keeps the manager renderer and gets no custom
        ' color table; the same holds for the work-page strip below.
        Me._mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())
#End If
        Me._workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
#If ALTERTROLLER Then
#Else
        Me._workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())
#End If

        '保存してメインメニューへ
        AddHandler Me._returnMenuToolStripButton.Click, AddressOf ReturnButtonClicked

        '操作ヘルプの表示
        AddHandler Me._helpToolStripButton.Click, AddressOf HelpToolStripButtonClickEvent

        ' From here on, splitter moves are saved to the config.
        _initializing = False

    End Sub

#End Region


#Region "プロパティ"

    ''' <summary>
    ''' Work pages are docked inside this panel rather than the form itself.
    ''' </summary>
    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
        Get
            Return Me._workPagePanePanel
        End Get
    End Property

    Public ReadOnly Property SplitContainerControl() As System.Windows.Forms.SplitContainer
        Get
            Return _mainSplitContainer
        End Get
    End Property

#End Region


#Region "構造躯体一覧_新規で立ち上げた場合のみ呼ばれている"

    ''' <summary>
    ''' Rebuilds the page buttons each call and checks the one matching newWorkPage.Key; only the
    ''' first button created this way is positioned directly under the group label.
    ''' </summary>
    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
        MyBase.InitializeContainer(newWorkPage)

        Me.SuspendLayout()

        '保存してメインメニューへ戻るボタンのキャプション設定
        If Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 And Me._root.ActiveDocument.Properties.Evaluated Then
            Me._returnMenuToolStripButton.Text = "メインメニューへ"
            Me._returnMenuToolStripButton.Image = My.Resources.Resources.FolderOpen
        Else
            Me._returnMenuToolStripButton.Text = "保存してメインメニューへ"
            Me._returnMenuToolStripButton.Image = My.Resources.Resources.SaveDocument
        End If

        'ワークシートボタンツールストリップの内容生成
        Dim buttonToolStrip As System.Windows.Forms.ToolStripButton
        Dim menuGroupToolStripLabel As System.Windows.Forms.ToolStripLabel
        Dim s As System.Windows.Forms.ToolStripSeparator

        With Me._workPagesToolStrip.Items
            menuGroupToolStripLabel = Nothing
            buttonToolStrip = Nothing
            s = Nothing

            ' Clearing first keeps repeated calls from stacking duplicate buttons.
            .Clear()

            s = New System.Windows.Forms.ToolStripSeparator()

            ' Only the top margin is replaced, by the large margin, to space this group from the
            ' items above it.
            s.Margin = New System.Windows.Forms.Padding(s.Margin.Left, _menuToolStripItemLargeMargin, s.Margin.Right, s.Margin.Bottom)
            .Add(s)

            ' A ToolStripLabel is not a ToolStripButton, so the handler loop below skips it.
            menuGroupToolStripLabel = New System.Windows.Forms.ToolStripLabel("表示事項")
            menuGroupToolStripLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            menuGroupToolStripLabel.BackColor = _menuToolStripLabelBackColor
            menuGroupToolStripLabel.ForeColor = _menuToolStripLabelForeColor
            menuGroupToolStripLabel.AutoSize = True
            menuGroupToolStripLabel.Margin = New System.Windows.Forms.Padding(menuGroupToolStripLabel.Margin.Left, _menuToolStripItemLargeMargin, menuGroupToolStripLabel.Margin.Right, menuGroupToolStripLabel.Margin.Bottom)
            menuGroupToolStripLabel.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            .Add(menuGroupToolStripLabel)

            buttonToolStrip = New System.Windows.Forms.ToolStripButton()
            buttonToolStrip.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_構造).Text
            buttonToolStrip.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_構造).Note
            buttonToolStrip.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            ' A zero top margin stacks the page buttons tightly under the group label.
            buttonToolStrip.Margin = New System.Windows.Forms.Padding(buttonToolStrip.Margin.Left, 0, buttonToolStrip.Margin.Right, buttonToolStrip.Margin.Bottom)
            buttonToolStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            buttonToolStrip.BackColor = _menuToolStripButtonBackColor
            ' At most one button is checked, because each button compares against a different page
            ' key.
            If newWorkPage.Key = WorkPageKeys.住棟_構造 Then buttonToolStrip.Checked = True
            ' The Command stored in Tag decides, in the loop below and in ButtonClicked, what a
            ' click does.
            buttonToolStrip.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住棟_構造)
            .Add(buttonToolStrip)

            buttonToolStrip = New System.Windows.Forms.ToolStripButton()
            buttonToolStrip.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_火災_耐火等級).Text
            buttonToolStrip.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_火災_耐火等級).Note
            buttonToolStrip.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            buttonToolStrip.Margin = New System.Windows.Forms.Padding(buttonToolStrip.Margin.Left, 0, buttonToolStrip.Margin.Right, buttonToolStrip.Margin.Bottom)
            buttonToolStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            buttonToolStrip.BackColor = _menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.住棟_火災_耐火等級 Then buttonToolStrip.Checked = True
            buttonToolStrip.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住棟_火災_耐火等級)
            .Add(buttonToolStrip)

            ' This applies only to the fire-resistance button just added: it is enabled if either
            ' 火災2_5 or 火災2_6 is selected, and the other buttons stay enabled.
            buttonToolStrip.Enabled = Me._root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected OrElse Me._root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected


            buttonToolStrip = New System.Windows.Forms.ToolStripButton()
            buttonToolStrip.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_劣化の軽減).Text
            buttonToolStrip.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_劣化の軽減).Note
            buttonToolStrip.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            buttonToolStrip.Margin = New System.Windows.Forms.Padding(buttonToolStrip.Margin.Left, 0, buttonToolStrip.Margin.Right, buttonToolStrip.Margin.Bottom)
            buttonToolStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            buttonToolStrip.BackColor = _menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.住棟_劣化の軽減 Then buttonToolStrip.Checked = True
            buttonToolStrip.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住棟_劣化の軽減)
            .Add(buttonToolStrip)


            buttonToolStrip = New System.Windows.Forms.ToolStripButton()
            buttonToolStrip.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_維持管理).Text
            buttonToolStrip.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_維持管理).Note
            buttonToolStrip.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            buttonToolStrip.Margin = New System.Windows.Forms.Padding(buttonToolStrip.Margin.Left, 0, buttonToolStrip.Margin.Right, buttonToolStrip.Margin.Bottom)
            buttonToolStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            buttonToolStrip.BackColor = _menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.住棟_維持管理 Then buttonToolStrip.Checked = True
            buttonToolStrip.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住棟_維持管理)
            .Add(buttonToolStrip)

            buttonToolStrip = New System.Windows.Forms.ToolStripButton()
            buttonToolStrip.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_更新対策).Text
            buttonToolStrip.ToolTipText = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_更新対策).Note
            buttonToolStrip.Padding = New System.Windows.Forms.Padding(_menuToolStripItemPaddingAll)
            buttonToolStrip.Margin = New System.Windows.Forms.Padding(buttonToolStrip.Margin.Left, 0, buttonToolStrip.Margin.Right, buttonToolStrip.Margin.Bottom)
            buttonToolStrip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            buttonToolStrip.BackColor = _menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.住棟_更新対策 Then buttonToolStrip.Checked = True
            buttonToolStrip.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住棟_更新対策)
            .Add(buttonToolStrip)

            '最後のボタン
            Me._bottomToomButton = buttonToolStrip

            ' Routing is by Tag: a button whose Tag is Nothing, for example when
            ' GetCommandFromWorkPageKey returns Nothing, is wired as a return-to-menu button
            ' instead of a page button.
            For Each toolstripitem As System.Windows.Forms.ToolStripItem In Me._workPagesToolStrip.Items

                If TypeOf toolstripitem Is System.Windows.Forms.ToolStripButton Then
                    If toolstripitem.Tag Is Nothing Then
                        AddHandler DirectCast(toolstripitem, ToolStripButton).Click, AddressOf ReturnButtonClicked
                    Else
                        AddHandler DirectCast(toolstripitem, ToolStripButton).Click, AddressOf ButtonClicked
                    End If
                End If
            Next
        End With

        ' ResumeLayout(True) forces an immediate layout so the new buttons size themselves.
        Me.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' Serves the return toolbar button and any page button without a Command.
    ''' </summary>
    Private Sub ReturnButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cancel As Boolean = False
        RaiseEvent BeforeMenuButtonClick(cancel)

        If Not cancel Then
            ' Runs only if no BeforeMenuButtonClick subscriber cancelled.
            Me._root.ActiveDocument.WorkPages.ReturnMainMenu()
        End If
    End Sub

    ''' <summary>
    ''' A button whose Tag is not a Command is ignored without raising BeforeMenuButtonClick.
    ''' </summary>
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As System.Windows.Forms.ToolStripButton = DirectCast(sender, ToolStripButton)
        If TypeOf b.Tag Is Command Then
            Dim cancel As Boolean = False
            RaiseEvent BeforeMenuButtonClick(cancel)

            If Not cancel Then
                DirectCast(b.Tag, Command).Click()
                ' The title is refreshed after the command runs, since the command can change
                ' which page is active.
                _root.MainWindow.RefreshTitle()
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' The base entries are added first; the topics here follow them in the order listed.
    ''' </summary>
    Protected Overrides Sub SetHelpIndexes()
        MyBase.SetHelpIndexes()

        With Me.HelpIndexForm

            ' An empty second argument is passed for some topics, while the others get a caption.
            .AddItem(HelpTopicIDs.構造の安定, "")
            .AddItem(HelpTopicIDs.構造躯体, "構造躯体")
            .AddItem(HelpTopicIDs.地震並びに台風時の冷暖房, "")
            .AddItem(HelpTopicIDs.火災時の安全_住棟, "火災時の安全")
            .AddItem(HelpTopicIDs.劣化の軽減, "")

            .AddItem(HelpTopicIDs.維持管理対策等級_共用配管_住棟, "維持管理対策等級(共用配管)")
            .AddItem(HelpTopicIDs.更新対策_共用排水管_住棟, "更新対策(共用排水管)")

        End With

    End Sub

    ''' <summary>
    ''' ウインドウをリサイズした場合に、
    ''' メニューサイズ部分のリサイズを行う
    ''' </summary>
    ''' <param name="sender">イベントを発生したオブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub _workPagesToolStrip_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workPagesToolStrip.Resize, _mainSplitContainer.ClientSizeChanged

        ' Only the width tracks Panel1, and the height is kept. The panel is pinned to Panel1's
        ' bottom: with a client height of 600 and a panel height of 120, its top lands at 480.
        Dim panelHeight As Integer = Me._descriptionContainerPanel.Height

        Me._descriptionContainerPanel.Size = New Size(Me._mainSplitContainer.Panel1.ClientSize.Width, panelHeight)
        Me._descriptionContainerPanel.Location = New Point(Me._workPagesToolStrip.Left, Me._mainSplitContainer.Panel1.ClientSize.Height - panelHeight)

    End Sub

    ''' <summary>
    ''' Exposes the bottom panel of the menu pane so callers can put description content in it.
    ''' </summary>
    Public ReadOnly Property DescriptionContainer As System.Windows.Forms.Panel
        Get
            Return Me._descriptionContainerPanel
        End Get
    End Property


    ''' <summary>
    ''' True only while the main constructor runs.
    ''' </summary>
    Private _initializing As Boolean = False

    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved

        ' Returning early here keeps the designer's initial splitter distance from replacing the
        ' saved width.
        If Me._initializing Then Exit Sub

        ' The saved value is the splitter distance in pixels from the left edge.
        Me._root.AppConfig.MenuSplitterPaneWidth = Me._mainSplitContainer.SplitterDistance

    End Sub

    Private Sub BuildingContainer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A stored width of 0 or less is treated as nothing saved, so the designer's distance is
        ' kept.
        If Me._root.AppConfig.MenuSplitterPaneWidth > 0 Then
            Me._mainSplitContainer.SplitterDistance = Me._root.AppConfig.MenuSplitterPaneWidth
        End If

    End Sub


    ''' <summary>
    ''' Applies the same guard as Load; a value of 0 or less leaves the splitter where it is.
    ''' </summary>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        If value > 0 Then
            Me._mainSplitContainer.SplitterDistance = value
        End If

    End Sub

End Class
End Namespace
