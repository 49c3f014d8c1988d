' Hosts work pages in a split form that has a main toolbar and a work-page navigation strip.
' InitializeContainer rebuilds that strip whenever a work page is shown, and tags each button with
' the command for its page. A click first raises BeforeMenuButtonClick so subscribers can veto it,
' then either runs the tagged command or returns to the main menu. The splitter width is saved to
' AppConfig when the user moves it and restored on Load; _initializing keeps construction-time
' splitter moves from overwriting the saved width.
Imports Belsara.CommandObjects

Namespace ZALLALOR
Public Class ApplicationLiquefactionContainer
    Inherits ContainerFormBase


    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' True only while the constructor runs InitializeComponent, so SplitterMoved events raised by
    ''' the designer's layout are not stored as the user's width.
    ''' </summary>
    Private _initializing As Boolean = False
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        _initializing = True
        Me.InitializeComponent()
        _mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        ' Attached once here in the constructor, unlike the strip buttons, which are re-created
        ' and wired in InitializeContainer.
        AddHandler _returnMenuToolStripButton.Click, AddressOf ReturnButtonClicked
        AddHandler _helpToolStripButton.Click, AddressOf HelpToolStripButtonClickEvent
        _initializing = False
    End Sub

    Protected Overrides Sub InitializeMainWindow()

        With _root.MainWindow
        End With

    End Sub

    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
        Get
            ' Work pages are placed inside this panel rather than on the form itself.
            Return _workPagePanePanel
        End Get
    End Property

    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
        MyBase.InitializeContainer(newWorkPage)

        Me.SuspendLayout()
        ' Both operands are evaluated because And does not short-circuit. Only a new-mode document
        ' that is already evaluated gets the plain return label; every other case shows the
        ' save-and-return label and icon.
        If _root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 And _root.ActiveDocument.Properties.Evaluated Then
            _returnMenuToolStripButton.Text = "メインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.FolderOpen
        Else
            _returnMenuToolStripButton.Text = "保存してメインメニューへ"
            _returnMenuToolStripButton.Image = My.Resources.SaveDocument
        End If

        Dim button As ToolStripButton = Nothing
        Dim label As ToolStripLabel = Nothing
        Dim separator As ToolStripSeparator = Nothing
        With _workPagesToolStrip.Items
            label = Nothing
            button = Nothing
            separator = Nothing
            ' The strip is emptied and rebuilt on every call, so it ends up holding exactly one
            ' separator, one label and one page button.
            .Clear()
            separator = New ToolStripSeparator
            With separator
                .Margin = New Padding(.Margin.Left, _menuToolStripItemLargeMargin, .Margin.Right, .Margin.Bottom)
            End With
            .Add(separator)
            label = New ToolStripLabel("申請情報")
            With label
                .TextAlign = ContentAlignment.MiddleLeft
                .BackColor = _menuToolStripLabelBackColor
                .ForeColor = _menuToolStripLabelForeColor
                .AutoSize = True
                .Margin = New Padding(.Margin.Left, _menuToolStripItemLargeMargin, .Margin.Right, .Margin.Bottom)
                .Padding = New Padding(_menuToolStripItemPaddingAll)
            End With
            .Add(label)
            button = New ToolStripButton
            button.Text = Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書).Text
            button.Padding = New Padding(_menuToolStripItemPaddingAll)
            button.Margin = New Padding(button.Margin.Left, 0, button.Margin.Right, button.Margin.Bottom)
            button.TextAlign = ContentAlignment.MiddleLeft
            button.BackColor = _menuToolStripButtonBackColor
            ' Checking the button marks it as the page now being shown.
            If newWorkPage.Key = WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書 Then button.Checked = True
            ' The Tag carries the page's command and decides which click handler the loop below
            ' attaches.
            button.Tag = _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書)
            .Add(button)

            ' Every button with no Tag is wired to ReturnButtonClicked, and every tagged button to
            ' ButtonClicked. If the command lookup returns Nothing, the page button therefore acts
            ' as a return button. The buttons are new on each call, so no button ever gets a
            ' handler twice.
            For Each item As ToolStripItem In _workPagesToolStrip.Items
                If TypeOf item Is ToolStripButton Then
                    If item.Tag Is Nothing Then
                        AddHandler CType(item, ToolStripButton).Click, AddressOf ReturnButtonClicked
                    Else
                        AddHandler CType(item, ToolStripButton).Click, AddressOf ButtonClicked
                    End If
                End If
            Next
        End With

        Me.ResumeLayout(True)
    End Sub

    Private Sub ReturnButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim cancel As Boolean = False
        ' cancel is passed ByRef, so any subscriber can set it to True and stop the return to the
        ' main menu.
        RaiseEvent BeforeMenuButtonClick(cancel)
        If Not cancel Then
            _root.ActiveDocument.WorkPages.ReturnMainMenu()
        End If
    End Sub
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As ToolStripButton = CType(sender, ToolStripButton)
        ' If the Tag holds anything other than a Command, the click does nothing and the event is
        ' not raised.
        If TypeOf button.Tag Is Command Then
            Dim cancel As Boolean = False
            RaiseEvent BeforeMenuButtonClick(cancel)
            If Not cancel Then
                CType(button.Tag, Command).Click()
                ' The title is refreshed after the command runs, because the command may have
                ' changed the active page or document.
                _root.MainWindow.RefreshTitle()
            End If
        End If
    End Sub
    Protected Overrides Sub SetHelpIndexes()
        MyBase.SetHelpIndexes()
        With HelpIndexForm
            .AddItem(HelpTopicIDs.地盤の液状化に関する情報提供, "")
        End With
    End Sub

    Public Delegate Sub BeforeMenuButtonClickEventHandler(ByRef cancel As Boolean)
    Public Event BeforeMenuButtonClick As BeforeMenuButtonClickEventHandler

    ''' <summary>
    ''' While _initializing is True, splitter moves are ignored; afterwards each move persists the
    ''' new distance.
    ''' </summary>
    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved
        If Not _initializing Then
            _root.AppConfig.MenuSplitterPaneWidth = _mainSplitContainer.SplitterDistance
        End If
    End Sub

    Private Sub ConfirmResultContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored width of zero or less means nothing has been saved yet, so the designer's
        ' splitter distance is kept.
        If _root.AppConfig.MenuSplitterPaneWidth > 0 Then
            _mainSplitContainer.SplitterDistance = _root.AppConfig.MenuSplitterPaneWidth
        End If
    End Sub

    ''' <summary>
    ''' Values of zero or less are ignored, following the same rule as the Load handler.
    ''' </summary>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        If value > 0 Then
            _mainSplitContainer.SplitterDistance = value
        End If
    End Sub

End Class
End Namespace
