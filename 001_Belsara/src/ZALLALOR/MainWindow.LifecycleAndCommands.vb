Imports System.IO
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR

    ''' <summary>
    ''' MainWindowのPartial Class（生成、表示、終了と、メニュー・ツールバーのコマンド）
    ''' </summary>
    Partial Public Class MainWindow

        ''' <summary>
        ''' デザイナーで設定されたタイトル
        ''' </summary>
        Private _titleText As String

        ''' <summary>
        ''' Ties the window to the shared Root. It registers itself as Root.MainWindow and
        ''' subscribes to the document collection's events. It stores a Command in the Tag of each
        ''' menu item, tool button and menu-panel button, then attaches click handlers. Last, it
        ''' remembers the first command-line argument that has the document extension so that Shown
        ''' can open it.
        ''' </summary>
        Public Sub New(ByVal root As Root)
            InitializeComponent()
            ' Keeps the designer caption as the fixed base that RefreshTitle builds on each time,
            ' so prefixes never pile up on the title.
            _titleText = Me.Text
            _root = root
            ' Setting the back-reference this early lets commands, pages and dialogs reach the
            ' window through Root while the rest of construction runs.
            _root.MainWindow = Me
            _documents = root.Documents
            AddHandler _documents.ItemAdded, AddressOf documents_ItemAdded
            AddHandler _documents.ActiveItemChanged, AddressOf documents_ActiveItemChanged
            AddHandler _documents.FileAccessHistryChanged, AddressOf documents_FileAccessHistryChanged

            ' メニュー・ツールバーの項目にコマンドを割り当てる
            With _root.Commands
                newMenuItem.Tag = .NewCom : newToolButton.Tag = .NewCom
                browsNewMenuItem.Tag = .BrowsNew
                openMenuItem.Tag = .Open : openToolButton.Tag = .Open
                closeMenuItem.Tag = .Close
                saveMenuItem.Tag = .Save : saveToolButton.Tag = .Save
                saveAsMenuItem.Tag = .SaveAs
                printMenuItem.Tag = .Print : printToolButton.Tag = .Print
                exitMenuItem.Tag = .ExitCom
                cutMenuItem.Tag = .Cut : cutToolButton.Tag = .Cut
                copyMenuItem.Tag = .Copy : copyToolButton.Tag = .Copy
                pasteMenuItem.Tag = .Paste : pasteToolButton.Tag = .Paste
                insertRowPasteMenuItem.Tag = .InsertRowPaste
                insertRowMenuItem.Tag = .InsertRow : insertRowToolButton.Tag = .InsertRow
                clearMenuItem.Tag = .Clear : clearToolButton.Tag = .Clear
                deleteMenuItem.Tag = .Delete : deleteToolButton.Tag = .Delete
                editCellMenuItem.Tag = .EditCell
                selectAllMenuItem.Tag = .SelectAll
                ' Every other item shares an instance held by Commands, but the group diagram item
                ' gets its own new command object.
                _groupMenuItem.Tag = New ShowGroupDiagramCommand(_root.Commands, Nothing)
                optionMenuItem.Tag = .OptionCom
                helpMenuItem.Tag = .Help
                homePageMenuItem.Tag = .HomePage
                _updateHistoryMenuItem.Tag = .UpdateHistory
                aboutMenuItem.Tag = .About

                ' メニューパネルのボタン（住戸と申請書のボタンは RefreshButtonState で割り当てる）
                _menuDiagramButton.Tag = .UnitDiagram
                _menuConfirmResultButton.Tag = .ConfirmResult_SelfEvaluation_Building
                _menuBuildingStructureButton.Tag = .Building_Struct
                _menuBuildingFireButton.Tag = .Building_Fire
                _menuBuildingDeterirationButton.Tag = .Building_Deteriotation
                _menuBuildingMaintenanceButton.Tag = .Building_Maintenance
                _menuBuildingUpdateButton.Tag = .Building_Renewal
                _menuLiquefactionButton.Tag = .Application_Liquefaction
            End With

            ' The collected items are kept for RefreshToolStripItems. The loop attaches
            ' menuItem_Click only where Tag is already a Command, so every Tag must be set above
            ' this point; an untagged item gets no click handler.
            toolStripItems = Command.GetToolStripItems(Me)
            For Each item As ToolStripItem In toolStripItems
                If TypeOf item.Tag Is Command Then
                    AddHandler item.Click, AddressOf menuItem_Click
                End If
            Next
            ' Panel buttons go to MenuButton_Click instead. The application and unit buttons are
            ' in this list even though their Tag is not set in this constructor.
            For Each button As Button In New Button() {_menuApplicationButton, _menuLiquefactionButton, _menuDiagramButton, _menuConfirmResultButton, _
                    _menuBuildingStructureButton, _menuBuildingFireButton, _menuBuildingDeterirationButton, _menuBuildingMaintenanceButton, _menuBuildingUpdateButton, _
                    _menuUnitFireButton, _menuUnitMaintenanceButton, _menuUnitRenewalButton, _menuUnitThermalButton, _menuUnitAirButton, _
                    _menuUnitLightButton, _menuUnitOldPersonExclusiveButton, _menuUnitOldPersonCommonButton, _menuUnitSecurityButton, _menuUnitSoundButton, _menuLongTermButton}
                AddHandler button.Click, AddressOf MenuButton_Click
            Next

            ' 申請時期の選択
            For Each button As Button In New Button() {_select20220219BeforeButton, _select20220220AfterButton, _select20220401AfterButton, _select20221001AfterButton, _select20230401AfterButton}
                ' Each request-period button gets a click handler plus hover handlers for entering
                ' and leaving.
                AddHandler button.Click, AddressOf _selectRequestTimeButton_Click
                AddHandler button.MouseEnter, AddressOf _selectRequestTimeButton_MouseEnter
                AddHandler button.MouseLeave, AddressOf _selectRequestTimeButton_MouseLeave
            Next
            AddHandler _changeRequestTimeButton.Click, AddressOf _changeRequestTimeButton_Click
            AddHandler _selectDateExplainButton.Click, AddressOf _selectDateExplainButton_Click

            ' 機能ボタン
            AddHandler _outputXMLButton.Click, AddressOf _outputXMLButton_Click
            AddHandler _modifyDesignButton.Click, AddressOf _modiryDesignButton_Click
            AddHandler _exportConstructionDocumentButton.Click, AddressOf _exportConstructionDocumentButton_Click
            AddHandler _modifyDisplayItemButton.Click, AddressOf _modifyDisplayItemButton_Click
            AddHandler _importDesignDocumentButton.Click, AddressOf _importDesignDocumentButton_Click
            AddHandler _menuEvaluationItemSelectButton.Click, AddressOf _menuEvaluationItemSelectButton_Click
            AddHandler _unitEvaluateItemSelectToolStripMenuItem.Click, AddressOf _menuEvaluationItemSelectButton_Click
            AddHandler _informationPanePanel.Paint, AddressOf _informationPanePanel_Paint
            AddHandler _informationPanePanel.Resize, AddressOf _informationPanePanel_Resize

            ' コマンドラインで渡された物件ファイル
            For Each arg As String In Environment.GetCommandLineArgs().Skip(1)
                ' Skip(1) drops the executable path. Only the argument is lowercased, so a match
                ' needs DefaultFileExtension in lower case. Only the first matching argument is
                ' kept and later ones are ignored.
                If LCase(Path.GetExtension(arg)) = Document.DefaultFileExtension Then
                    ' The path is only recorded here. Opening waits until MainWindow_Shown, when
                    ' the window is on screen.
                    _commandLineFilePath = arg
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Exposes the designer's status label so other objects can show status text.
        ''' </summary>
        Public ReadOnly Property StatusLabel() As ToolStripStatusLabel
            Get
                Return mainStatusLabel
            End Get
        End Property

        ''' <summary>
        ''' The pane that hosts the work pages.
        ''' </summary>
        Public ReadOnly Property WorkPagePane() As Control
            Get
                Return _clientAreaPane
            End Get
        End Property

        Public ReadOnly Property MenuContainer() As Control
            Get
                Return _menuContainer
            End Get
        End Property

        ''' <summary>
        ''' Restores the saved size and location before the form appears. The saved window state is
        ''' only stored here and applied in Shown. The Refresh calls then bring the title, project
        ''' information, buttons and tool items in line with Root.
        ''' </summary>
        Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            ' 前回のウィンドウの位置と大きさを復元する
            startWindowState = _root.AppConfig.GetFormWindowState(Me, FormWindowState.Normal)
            Me.Size = _root.AppConfig.GetFormSize(Me)
            Me.Location = _root.AppConfig.GetFormLocation(Me)
            ' Runs after both size and location are assigned, so it works on the final restored
            ' bounds.
            _root.AppConfig.SetFormPosInScreen(Me)

            RefreshDocumentFileAccessHistrys()
            RefreshTitle()
            RefreshProjectInformation()
            RefreshButtonState()
            RefreshMenuButtonBackColor()
            RefreshToolStripItems()
        End Sub

        Private Sub MainWindow_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
            ' A saved Minimized state is never restored, so the window cannot start minimized.
            If startWindowState <> FormWindowState.Minimized Then
                Me.WindowState = startWindowState
            End If
            ' The document opens after the window state is applied, so it loads into the visible
            ' window. It passes False, as the drag-and-drop path does.
            If Not String.IsNullOrEmpty(_commandLineFilePath) Then
                OpenDocument(_commandLineFilePath, False)
            End If
        End Sub

        ''' <summary>
        ''' Commits pending edits first so that DocumentCloseValidation sees them. If validation
        ''' fails, the close is cancelled and nothing else runs. Otherwise the active document's
        ''' file is unlocked and the bounds are saved. AppConfig is disposed last because
        ''' SetFormBounds writes to it.
        ''' </summary>
        Private Sub MainWindow_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            MenuClickPreRoutine()
            If Not DocumentCloseValidation() Then
                e.Cancel = True
                Return
            End If
            If _root.ActiveDocument IsNot Nothing Then
                _root.ActiveDocument.UnLockDocumentFile()
            End If
            _root.AppConfig.SetFormBounds(Me)
            ' menuItem_Click checks this flag after a command runs, so a command that closes the
            ' window skips the refreshes that would follow.
            _closed = True
            _root.AppConfig.Dispose()
        End Sub

        Private Sub MainWindow_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
            ' Only file drops get the Copy effect. For any other data the effect stays None, so
            ' WinForms raises no DragDrop for it.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            End If
        End Sub

        Private Sub MainWindow_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
            Dim files() As String = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
            ' Only the first dropped file is used, and only when its extension matches. Other
            ' files are ignored without any message.
            If files IsNot Nothing AndAlso files.Length > 0 AndAlso LCase(Path.GetExtension(files(0))) = Document.DefaultFileExtension Then
                MenuClickPreRoutine()
                OpenDocument(files(0), False)
            End If
        End Sub

        ''' <summary>
        ''' メニュー・ツールバー項目のクリックハンドラ（Tag のコマンドを実行する）
        ''' </summary>
        Private Sub menuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' DirectCast holds because this handler is attached only to ToolStripItems. TryCast
            ' gives Nothing for a non-Command Tag, and then the click does nothing.
            Dim command As Command = TryCast(DirectCast(sender, ToolStripItem).Tag, Command)
            If command IsNot Nothing Then
                MenuClickPreRoutine()
                command.Click()
                ' If the command closed the window (for example, exit), _closed was set in
                ' FormClosing and the refreshes are skipped.
                If Not _closed Then
                    RefreshTitle()
                    RefreshProjectInformation()
                    RefreshButtonState()
                    RefreshToolStripItems()
                End If
            End If
        End Sub

        ''' <summary>
        ''' コマンドの実行前に、編集中のセルやテキストの入力を確定する
        ''' </summary>
        Public Sub MenuClickPreRoutine()
            ' Form.Validate runs validation on the focused control. This commits text still being
            ' typed into a cell or box before a command reads the data.
            Me.Validate()
        End Sub

        ''' <summary>
        ''' タイトルを物件名とページ名で更新する
        ''' </summary>
        Public Sub RefreshTitle()
            ' Example: base "T", document "A", page "B" gives "B - A - T". With no document the
            ' title is just "T". A page name is added only when a document exists.
            Dim title As String = _titleText
            If _root.ActiveDocument IsNot Nothing Then
                title = _root.ActiveDocument.Text & " - " & title
                If _root.ActiveWorkPage IsNot Nothing Then
                    title = _root.ActiveWorkPage.Text & " - " & title
                End If
            End If
            Me.Text = title
        End Sub

        ''' <summary>
        ''' メニュー・ツールバー項目の有効/無効を更新する
        ''' </summary>
        Public Sub RefreshToolStripItems()
            ' Enables or disables the items collected in the constructor, according to their
            ' commands.
            Command.RefreshToolStripItems(toolStripItems)
            ' 表示メニュー（グループ分類図）は住戸のページを開いている間だけ出す
            viewsMenuItem.Visible = _root.ActiveWorkPage IsNot Nothing AndAlso TypeOf _root.ActiveWorkPage.WorkPageForm Is UnitWorkPageFormBase AndAlso _root.ActiveWorkPage.WorkPageForm.ContainerKey = WorkPageContainerKeys.住戸
        End Sub

        ''' <summary>
        ''' ページの切り替えに合わせて、編集対象とメインウィンドウの表示を更新する
        ''' </summary>
        Public Sub RefreshMainWindowState(ByVal workPage As WorkPage)
            ' With no page, the edit target is cleared and button state is refreshed at once. With
            ' a page, only the edit manager is switched. Title and tool items are refreshed in
            ' both cases.
            If workPage Is Nothing Then
                editManager = Nothing
                RefreshButtonState()
            Else
                editManager = workPage.EditManager
            End If
            RefreshTitle()
            RefreshToolStripItems()
        End Sub

    End Class
End Namespace
