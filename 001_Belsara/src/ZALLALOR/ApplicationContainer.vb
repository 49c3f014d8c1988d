' Hosts the application-form work pages: a menu tool strip holds a return button and buttons for
' the form pages, and a panel shows the active page. InitializeContainer rebuilds the page buttons
' for each new page according to the document's project mode, and stores in each button's Tag the
' command that opens its page. The click handlers raise BeforeMenuButtonClick so a listener can
' veto navigation before the command runs or the main menu is restored. The splitter width is
' saved to and restored from AppConfig. A toolbar button imports an application-tool XML file:
' after its basic-info section is validated, the summary, construction-outline and building
' sections are cleared and refilled field by field, and the project mode decides which groups are
' read.
Imports System.Windows.Forms
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.CommandObjects
Imports Belsara.BaseCollections
Imports System.Xml


Namespace ZALLALOR
''' <summary>
''' The same rules apply to every work page of the application-form section hosted here: the
''' document's project mode, read from _root.ActiveDocument.Properties, decides which menu buttons,
''' help topics and import groups appear.
''' </summary>
Public Class ApplicationContainer
    Inherits ContainerFormBase

#Region " 内部変数 "
    ''' <summary>
    ''' Set to True only while the parameterized constructor runs InitializeComponent, so that
    ''' SplitterMoved events raised by designer setup are not written into
    ''' AppConfig.MenuSplitterPaneWidth.
    ''' </summary>
    Private _initializing As Boolean = False
#End Region

#Region " 新規作成したイベント "
    ''' <summary>
    ''' Raised before any menu navigation, with cancel passed ByRef; a handler that sets it to True
    ''' stops both the return to the main menu and the page command. With several handlers, the
    ''' value left after the last one has run decides.
    ''' </summary>
    Public Event BeforeMenuButtonClick(ByRef cancel As Boolean)
#End Region

#Region " コンストラクタ "
    ''' <summary>
    ''' Designer constructor: it builds the controls only, with no root, no custom renderers and no
    ''' menu button handlers attached.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' Runtime constructor used with a document root. The handlers it attaches are added once per
    ''' instance, unlike the page-button handlers that InitializeContainer attaches to freshly
    ''' created items on each call.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        _initializing = True
        ' The flag is raised before InitializeComponent, so any SplitterMoved raised while the
        ' designer code sets up the split container leaves the saved width alone.
        Me.InitializeComponent()

        ' ManagerRenderMode together with an explicit Renderer makes both strips draw through
        ' CustomizedRenderer with a CustomizedColorTable, not with the default system renderer.
        _mainToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _mainToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())
        Me.workPagesToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        Me.workPagesToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable())

        ' メニューボタン初期化
        AddHandler _returnMenuToolStripButton.Click, AddressOf Me.ReturnButtonClicked
        ' The return and help buttons belong to the main strip, which InitializeContainer never
        ' clears, so their handlers are added here only once and not again for each page.
        AddHandler _helpToolStripButton.Click, AddressOf Me.HelpToolStripButtonClickEvent

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _initializing = False
    End Sub
#End Region

#Region " オーバーライドしたプライベート関数 "
    Protected Overrides Sub InitializeMainWindow()
        With _root.MainWindow
        End With
    End Sub
#End Region

#Region " オーバーライドしたプロパティ "
    ''' <summary>
    ''' Returns the work-page panel as this container's host control.
    ''' </summary>
    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
        Get
            Return _workPagePanePanel
        End Get
    End Property
#End Region

#Region " パブリック関数 "
    ''' <summary>
    ''' Called with the page about to be shown. It first lets the base class initialize, then
    ''' relabels the return button and hides the plain import button. It then rebuilds the whole
    ''' work-page menu, so that the buttons exist for the current project mode only and the one for
    ''' newWorkPage is checked.
    ''' </summary>
    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
        MyBase.InitializeContainer(newWorkPage)
        ' SuspendLayout here and ResumeLayout(True) at the end group the many item changes into a
        ' single layout pass.
        Me.SuspendLayout()

        ' Only a new project (新規) that is already Evaluated gets the plain return caption and
        ' folder image. Every other mode, and a 新規 project not yet evaluated, gets the
        ' save-and-return caption and save image.
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 And _
            (_root.ActiveDocument.Properties.Evaluated = True) Then
            Me._returnMenuToolStripButton.Text = "メインメニューへ"
            Me._returnMenuToolStripButton.Image = My.Resources.FolderOpen
        Else
            Me._returnMenuToolStripButton.Text = "保存してメインメニューへ"
            Me._returnMenuToolStripButton.Image = My.Resources.SaveDocument
        End If
        ' The plain import button and its separator are hidden; the XML import button stays
        ' visible and gets its caption here.
        Me._importToolStripSeparator.Visible = False
        Me._importToolStripButton.Visible = False
        Me._importXMLStripButton.Text = "確認申請ツールのインポート"
        ' The separator copies the visibility of the import button hidden just above, so it always
        ' ends up hidden too.
        Me._importXmlStripSeparator.Visible = Me._importToolStripButton.Visible


        With Me._workPagesToolStrip.Items
            Dim tmpLabel As ToolStripLabel = Nothing
            Dim tmpToolStripButton As ToolStripButton = Nothing
            Dim tmpSeparator As ToolStripSeparator = Nothing

            ' The old items are discarded on every call. The handlers attached by the loop below
            ' therefore belong only to the new items and never pile up across page changes.
            .Clear()

            ' The leading separator and the heading label get the large top margin. Each page
            ' button added after them uses a top margin of 0, so the buttons stack directly under
            ' the heading.
            tmpSeparator = New ToolStripSeparator()
            tmpSeparator.Margin = New Padding(tmpSeparator.Margin.Left, _
                                              Me._menuToolStripItemLargeMargin, _
                                              tmpSeparator.Margin.Right, _
                                              tmpSeparator.Margin.Bottom)
            .Add(tmpSeparator)

            ' 申請情報ラベルの追加
            tmpLabel = New ToolStripLabel("申請情報")
            tmpLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            tmpLabel.BackColor = Me._menuToolStripLabelBackColor
            tmpLabel.ForeColor = Me._menuToolStripLabelForeColor
            tmpLabel.AutoSize = True
            tmpLabel.Margin = New Padding(tmpLabel.Margin.Left, _
                                          Me._menuToolStripItemLargeMargin, _
                                          tmpLabel.Margin.Right, _
                                          tmpLabel.Margin.Bottom)
            ' All page items share _menuToolStripItemPaddingAll as uniform padding, so the label
            ' and the buttons line up.
            tmpLabel.Padding = New Padding(Me._menuToolStripItemPaddingAll)
            .Add(tmpLabel)

            ' Button order depends on the mode. 変更 puts 変更の概要 first, and 申請者等の概要 and 建築物に関する事項
            ' always follow. 建設 and 変更建設 add 申請する工事の概要, and 変更建設 ends with 変更の概要. For example,
            ' 変更建設 yields four buttons in the order 申請者等の概要, 建築物に関する事項, 申請する工事の概要, 変更の概要.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                tmpToolStripButton = New ToolStripButton()
                tmpToolStripButton.Text = "変更の概要"
                tmpToolStripButton.Padding = New Padding(Me._menuToolStripItemPaddingAll)
                tmpToolStripButton.Margin = New Padding(tmpToolStripButton.Margin.Left, _
                                                0, _
                                                tmpToolStripButton.Margin.Right, _
                                                tmpToolStripButton.Margin.Bottom)
                tmpToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                tmpToolStripButton.BackColor = Me._menuToolStripButtonBackColor
                ' A button is checked only when its page key equals newWorkPage.Key, which marks
                ' the page being opened.
                If newWorkPage.Key = WorkPageKeys.申請書_変更概要 Then
                    tmpToolStripButton.Checked = True
                End If
                ' The Tag holds the command that opens this page; ButtonClicked reads it back and
                ' runs it.
                tmpToolStripButton.Tag = _
                    _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要)
                .Add(tmpToolStripButton)
            End If

            tmpToolStripButton = New ToolStripButton()
            ' This caption and the next one come from FixedDatas.DisplayItemTypes for the page
            ' key, while the mode-dependent buttons use literal captions.
            tmpToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.申請書_申請者等の概要).Text
            tmpToolStripButton.Padding = New Padding(Me._menuToolStripItemPaddingAll)
            tmpToolStripButton.Margin = New Padding(tmpToolStripButton.Margin.Left, _
                                            0, _
                                            tmpToolStripButton.Margin.Right, _
                                            tmpToolStripButton.Margin.Bottom)
            tmpToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            tmpToolStripButton.BackColor = Me._menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.申請書_申請者等の概要 Then
                tmpToolStripButton.Checked = True
            End If
            tmpToolStripButton.Tag = _
                _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_申請者等の概要)
            .Add(tmpToolStripButton)

            tmpToolStripButton = New ToolStripButton()
            tmpToolStripButton.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.申請書_建築物に関する事項).Text
            tmpToolStripButton.Padding = New Padding(Me._menuToolStripItemPaddingAll)
            tmpToolStripButton.Margin = New Padding(tmpToolStripButton.Margin.Left, _
                                            0, _
                                            tmpToolStripButton.Margin.Right, _
                                            tmpToolStripButton.Margin.Bottom)
            tmpToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            tmpToolStripButton.BackColor = Me._menuToolStripButtonBackColor
            If newWorkPage.Key = WorkPageKeys.申請書_建築物に関する事項 Then tmpToolStripButton.Checked = True
            tmpToolStripButton.Tag = _
                _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_建築物に関する事項)
            .Add(tmpToolStripButton)

            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
                Or _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                tmpToolStripButton = New ToolStripButton()
                tmpToolStripButton.Text = "申請する工事の概要"
                tmpToolStripButton.Padding = New Padding(Me._menuToolStripItemPaddingAll)
                tmpToolStripButton.Margin = New Padding(tmpToolStripButton.Margin.Left, _
                                                0, _
                                                tmpToolStripButton.Margin.Right, _
                                                tmpToolStripButton.Margin.Bottom)
                tmpToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                tmpToolStripButton.BackColor = Me._menuToolStripButtonBackColor
                If newWorkPage.Key = WorkPageKeys.申請書_申請する工事の概要 Then
                    tmpToolStripButton.Checked = True
                End If
                tmpToolStripButton.Tag = _
                    _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_申請する工事の概要)
                .Add(tmpToolStripButton)
            End If

            ' 変更建設 shows 変更の概要 after the construction outline, while 変更 shows it at the top; both
            ' buttons open the same 申請書_変更概要 page.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                tmpToolStripButton = New ToolStripButton()
                tmpToolStripButton.Text = "変更の概要"
                tmpToolStripButton.Padding = New Padding(Me._menuToolStripItemPaddingAll)
                tmpToolStripButton.Margin = New Padding(tmpToolStripButton.Margin.Left, _
                                                0, _
                                                tmpToolStripButton.Margin.Right, _
                                                tmpToolStripButton.Margin.Bottom)
                tmpToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                tmpToolStripButton.BackColor = Me._menuToolStripButtonBackColor
                If newWorkPage.Key = WorkPageKeys.申請書_変更概要 Then
                    tmpToolStripButton.Checked = True
                End If
                tmpToolStripButton.Tag = _
                    _root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要)
                .Add(tmpToolStripButton)
            End If

            ' Every button built above has a Tag, so it normally gets ButtonClicked. A button
            ' falls back to ReturnButtonClicked only if GetCommandFromWorkPageKey left its Tag as
            ' Nothing. The type test skips labels and separators.
            For Each toolbar As ToolStripItem In Me._workPagesToolStrip.Items
                If TypeOf (toolbar) Is ToolStripButton Then
                    If toolbar.Tag Is Nothing Then
                        AddHandler DirectCast(toolbar, ToolStripButton).Click, AddressOf Me.ReturnButtonClicked
                    Else
                        AddHandler DirectCast(toolbar, ToolStripButton).Click, AddressOf Me.ButtonClicked
                    End If
                End If
            Next
        End With
        ' ResumeLayout(True) performs the layout that was suspended at the start of the method.
        Me.ResumeLayout(True)
    End Sub
#End Region

#Region " プライベート関数 "
    ''' <summary>
    ''' Shared by the main strip's return button and by any page button without a command. It asks
    ''' BeforeMenuButtonClick listeners first, and only if none cancelled does it send the document
    ''' back through WorkPages.ReturnMainMenu.
    ''' </summary>
    Private Sub ReturnButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim cancel As Boolean = False
        RaiseEvent BeforeMenuButtonClick(cancel)
        If cancel = False Then
            Me._root.ActiveDocument.WorkPages.ReturnMainMenu()
        End If
    End Sub

    ''' <summary>
    ''' Runs the command stored in the clicked button's Tag. A Tag that is not a Command does
    ''' nothing and raises no event. Otherwise listeners may cancel, and after the command runs the
    ''' main window title is refreshed for the new page.
    ''' </summary>
    Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' This handler is only attached to the ToolStripButton items built in InitializeContainer,
        ' so the sender is always a ToolStripButton.
        Dim tmpToolStripButton As ToolStripButton = DirectCast(sender, ToolStripButton)
        If TypeOf (tmpToolStripButton.Tag) Is Command Then
            Dim cancel As Boolean = False
            RaiseEvent BeforeMenuButtonClick(cancel)
            If cancel = False Then
                DirectCast(tmpToolStripButton.Tag, Command).Click()
                _root.MainWindow.RefreshTitle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Extends the base help index with the application-form topics, each passed with an empty
    ''' second argument. 変更の概要 is added for every mode except 新規, so 建設 documents list it too,
    ''' although their menu has no 変更の概要 button.
    ''' </summary>
    Protected Overrides Sub SetHelpIndexes()
        MyBase.SetHelpIndexes()
        With Me.HelpIndexForm
            .AddItem(HelpTopicIDs.申請書の作成, "")
            .AddItem(HelpTopicIDs.申請者等の概要, "")
            .AddItem(HelpTopicIDs.性能表示項目の選択, "")
            .AddItem(HelpTopicIDs.代表者以外の申請者等の概要, "")
            .AddItem(HelpTopicIDs.建築物に関する事項, "")
            If Me.Root.ActiveDocument.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                .AddItem(HelpTopicIDs.変更の概要, "")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores each splitter move into AppConfig.MenuSplitterPaneWidth, the value the Load handler
    ''' reads back. Moves that happen while _initializing is True are ignored.
    ''' </summary>
    Private Sub _mainSplitContainer_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles _mainSplitContainer.SplitterMoved
        If _initializing = False Then
            _root.AppConfig.MenuSplitterPaneWidth = _mainSplitContainer.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' On load, applies the stored width. A value of 0 or less is ignored, and the splitter keeps
    ''' the distance the designer gave it.
    ''' </summary>
    Private Sub ConfirmResultContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _root.AppConfig.MenuSplitterPaneWidth > 0 Then
            Me._mainSplitContainer.SplitterDistance = _root.AppConfig.MenuSplitterPaneWidth
        End If
    End Sub
    ''' <summary>
    ''' Lets a caller push a width into this container, with the same rule as on load: a value of 0
    ''' or less is ignored.
    ''' </summary>
    Public Overrides Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
        If value > 0 Then
            Me._mainSplitContainer.SplitterDistance = value
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick one application-tool data file and imports it. Only a True result marks
    ''' the document as imported, refreshes the active page so the new values are shown, and
    ''' confirms. On False, the import has already shown its own message or the user declined, so
    ''' nothing more happens here.
    ''' </summary>
    Private Sub _importXMLStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _importXMLStripButton.Click
        Dim fileDlg As OpenFileDialog = New OpenFileDialog()
        fileDlg.Multiselect = False
        ' The dialog opens in the configured current folder and the filter lists only *.erirct
        ' files. DefaultExt is only appended when the typed name has no extension.
        fileDlg.InitialDirectory = Me.Root.AppConfig.CurrentFolderPath
        fileDlg.DefaultExt = Document.DefaultFileExtension
        fileDlg.Filter = "CAPS-NET 確認申請ツールデータファイル(*.erirct)|*.erirct"
        If fileDlg.ShowDialog(Me) = DialogResult.OK Then
            If Me.ImportXMLApplicationDocument(fileDlg.FileName) = True Then
                _root.ActiveDocument.Properties.ConstructionApplicationReportImported = True
                _root.ActiveDocument.ActiveWorkPage.RefreshPage()
                MessageBox.Show("申請書のインポートが正常に終了しました。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the file exists, the user confirms, the XML loads, the basic info
    ''' marks the file as importable and the 確認申請書_建築物 element is present. Each of these failures
    ''' shows a message and returns False. After these checks the faces are read in a fixed order.
    ''' Each known element's InnerXml goes to the document key that matches its name; unknown names
    ''' are skipped, and fields without an element stay cleared.
    ''' </summary>
    Private Function ImportXMLApplicationDocument(ByVal fileName As String) As Boolean
        Dim retVal As Boolean = False
        ' A missing file is reported before the confirmation question, so the user is never asked
        ' about a path that cannot be read.
        If IO.File.Exists(fileName) = False Then
            MessageBox.Show(fileName & vbCrLf & vbCrLf & "ファイルが存在しません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return retVal
        End If

        ' The user must answer Yes, because the import replaces the application data already
        ' entered. Any other answer returns False with nothing changed.
        If MessageBox.Show("ファイル '" & fileName & "'" + vbCrLf + _
                    "をインポートしてもよろしいですか?" + vbCrLf + _
                    "※インポートを行うと、入力済みの申請情報はクリアされます。", _
                    Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then
            Return retVal
        End If

        'XMLファイル（確認申請ツール）を読み込む
        Dim xmlDoc As XmlDocument = Nothing
        xmlDoc = New XmlDocument
        ' With the resolver set to Nothing, Load does not fetch external DTDs or entities that the
        ' file refers to.
        xmlDoc.XmlResolver = Nothing

        ' Any exception during Load, such as malformed XML, is reported and returns False. The
        ' document is still untouched at that point, because clearing happens only after
        ' validation.
        Try
            xmlDoc.Load(fileName)
        Catch ex As Exception
            xmlDoc = Nothing
            MessageBox.Show(fileName & vbCrLf & vbCrLf & "の読み込みに失敗しました。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return retVal
        End Try

        ' The wait cursor stays on until one of the later exits. The unsupported-format exit and
        ' the successful end set it back to Default.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '変数宣言★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★'
        Dim Read基本_区分 As Boolean = False
        ' Both flags must become True for the file to be accepted: 区分 must be "1" and 種別 must be
        ' "1" or "4", read from the children of the 基本情報 element.
        Dim Read基本_種別 As Boolean = False
        Dim node As XmlNode
        Dim elemRoot As XmlElement
        Dim elemリスト型 As XmlElement
        ' DocumentElement is the file's root element. Every lookup below is an XPath expression
        ' relative to it or to the list element taken further down.
        elemRoot = xmlDoc.DocumentElement      '最上位のエレメントを取得
        Dim nodesリスト As XmlNodeList = Nothing

        'XMLファイル（確認申請ツール）から申請書が読み込めるかをチェックする★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemRoot.SelectSingleNode(SupportToolNodeName.基本情報)
        If node IsNot Nothing Then
            ' Each child is cast to XmlElement, so the basic-info element is expected to contain
            ' elements only. The loop stops as soon as both flags are set, and later children are
            ' not read.
            For Each elem As XmlElement In node.ChildNodes
                Select Case elem.Name
                    Case SupportToolNodeName.基本_区分
                        If elem.InnerXml = "1" Then
                            Read基本_区分 = True    ' 区分は「1」：建築確認とする
                        End If
                    Case SupportToolNodeName.基本_種別
                        If elem.InnerXml = "1" OrElse elem.InnerXml = "4" Then
                            Read基本_種別 = True    '  種別は 「1」:新築、「4」:増築、改築又は移転の場合
                        End If
                End Select
                If Read基本_区分 = True Then
                    If Read基本_種別 = True Then Exit For
                End If
            Next
        End If
        ' And on the two Booleans is True only when both are set. A missing 基本情報 element leaves
        ' both False, so such a file is rejected before anything is cleared. For example, 区分 "1"
        ' with 種別 "2" is rejected.
        If (Read基本_区分 And Read基本_種別) = False Then
            '読み込み不可能
            node = Nothing
            elemRoot = Nothing
            xmlDoc = Nothing
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(fileName & vbCrLf & vbCrLf & "はファイル形式が違うか、又はインポート対象外です。区分・申請書種別を確認ください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Return retVal
        End If

        '構造、一部を退避する
        Dim bakAppBuildingStructure As String = _root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.構造)
        ' Together with the line above, this keeps 構造 and 一部 before the Clear calls wipe the
        ' building section. They are written back only for 変更 and 変更建設, so in every other mode
        ' they are empty after the import.
        Dim bakAppBuildingPart As String = _root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.一部)

        'Clear Data★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★'
        Me._root.ActiveDocument.ApplicationSummary.Clear()
        ' All three sections are cleared before the method knows whether the file has the
        ' 確認申請書_建築物 element. If that element turns out to be missing, the method returns False
        ' with these sections left empty.
        Me._root.ActiveDocument.ApplicationConstructionOutline.Clear()
        Me._root.ActiveDocument.ApplicationBuilding.Clear()

        ' These three locals receive every SetValue that follows. Each one is read after its
        ' Clear, so every write goes into an emptied section.
        Dim _CurAppSummary As DocumentApplicationSummary = Me._root.ActiveDocument.ApplicationSummary
        Dim _CurApplicationConstructionOutline As DocumentApplicationConstructionOutline = Me._root.ActiveDocument.ApplicationConstructionOutline
        Dim _CurAppArcInfo As DocumentApplicationBuilding = Me._root.ActiveDocument.ApplicationBuilding

        ' Only change projects get the saved 構造 and 一部 back; nothing in this import reads those
        ' two fields from the file.
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 _
            OrElse _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            '変更計画の読み込みの為＝構造、一部をよみこみにて設定する
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.構造, bakAppBuildingStructure)
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.一部, bakAppBuildingPart)
        End If

        '変数宣言（輸出リストのエレメント）
        node = Nothing
        ' Every later read is relative to the 確認申請書_建築物 element; without it the import stops here.
        node = elemRoot.SelectSingleNode(SupportToolNodeName.確認申請書_建築物)
        elemリスト型 = Nothing

        If node IsNot Nothing Then
            elemリスト型 = DirectCast(node, XmlElement)
            node = Nothing
        Else
            elemRoot = Nothing
            xmlDoc = Nothing
            MessageBox.Show(fileName + vbCrLf + vbCrLf + "には、申請に関するデータが存在しませんでした。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return retVal
        End If

        '第一面プロパティ★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第一面)
        ' In 第一面, only the direct children named 申請者 and その他の申請者 are read; other names fall
        ' through the Select.
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    '申請者   
                    Case SupportToolNodeName.申請者
                        For Each elem2 As XmlElement In elem1.ChildNodes
                            Select Case elem2.Name
                                '申請者_会社名
                                Case SupportToolNodeName.申請者_会社名
                                    ' Values are taken with InnerXml, which returns the element's
                                    ' markup. A character the file escapes, such as an ampersand,
                                    ' is therefore stored in its escaped form.
                                    _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者会社名, elem2.InnerXml)
                                    '申請者_氏名
                                Case SupportToolNodeName.申請者_氏名
                                    _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, elem2.InnerXml)
                            End Select
                        Next

                    Case SupportToolNodeName.その他の申請者  '他の申請者

                        For Each elem2 As XmlElement In elem1.ChildNodes

                            ' Each 他の申請者 entry first collects its number, company and name, then
                            ' stores them by number, so the order of children inside an entry does
                            ' not matter. A later entry with the same number overwrites an earlier
                            ' one.
                            If elem2.Name = SupportToolNodeName.他の申請者 Then
                                Dim strNo As String = ""
                                Dim strCompany As String = ""
                                Dim strName As String = ""
                                For Each elem3 As XmlElement In elem2.ChildNodes
                                    Select Case elem3.Name
                                        Case SupportToolNodeName.他の申請者_番号
                                            strNo = elem3.InnerXml
                                        Case SupportToolNodeName.申請者_会社名
                                            strCompany = elem3.InnerXml
                                        Case SupportToolNodeName.申請者_氏名
                                            strName = elem3.InnerXml
                                    End Select
                                Next
                                ' Numbers "1" to "5" select the slots 申請者１ to 申請者５; any other
                                ' number, or none, drops the entry. For example, 番号 "3" writes
                                ' 申請者３会社名 and 申請者３氏名, and an entry without a company element
                                ' writes "" as the company.
                                Select Case strNo
                                    Case "1"
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者１会社名, strCompany)
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者１氏名, strName)
                                    Case "2"
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者２会社名, strCompany)
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者２氏名, strName)
                                    Case "3"
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者３会社名, strCompany)
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者３氏名, strName)
                                    Case "4"
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者４会社名, strCompany)
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者４氏名, strName)
                                    Case "5"
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者５会社名, strCompany)
                                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者５氏名, strName)
                                End Select
                            End If
                        Next
                End Select
            Next
            node = Nothing
        End If
        '第二面プロパティ①(建築主欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.建築主)
        ' The 建築主 fields map one-to-one onto the summary's 建築主 keys; an element missing from the
        ' file leaves its field cleared.
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    '建築主_会社名カナ
                    Case SupportToolNodeName.建築主_会社名カナ
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主会社名フリガナ, elem1.InnerXml)
                        '建築主_会社名
                    Case SupportToolNodeName.建築主_会社名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主会社名, elem1.InnerXml)
                        '建築主_氏名カナ
                    Case SupportToolNodeName.建築主_氏名カナ
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主氏名フリガナ, elem1.InnerXml)
                        '建築主_氏名
                    Case SupportToolNodeName.建築主_氏名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主氏名, elem1.InnerXml)
                        '建築主_郵便番号
                    Case SupportToolNodeName.建築主_郵便番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主郵便番号, elem1.InnerXml)
                        '建築主_都道府県
                    Case SupportToolNodeName.建築主_都道府県
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主都道府県, elem1.InnerXml)
                        '建築主_市区郡
                    Case SupportToolNodeName.建築主_市区郡
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主市区郡, elem1.InnerXml)
                        '建築主_区町村
                    Case SupportToolNodeName.建築主_区町村
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主区町村, elem1.InnerXml)
                        '建築主_番地
                    Case SupportToolNodeName.建築主_番地
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主番地, elem1.InnerXml)
                        '建築主_電話番号 
                    Case SupportToolNodeName.建築主_電話番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.建築主電話番号, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If

        '第二面プロパティ②(その他の建築主欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.その他の建築主)
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.他の建築主  '他の建築主
                        ' Each 他の建築主 entry is gathered into a dictionary. Index 0 is the entry's
                        ' number, and indexes 1 to 10 hold the ten fields in the same order as the
                        ' summary keys from 会社名フリガナ to 電話番号. Every index starts as "", so a
                        ' missing element writes an empty value later.
                        Dim ds As System.Collections.Generic.Dictionary(Of Integer, String) = New System.Collections.Generic.Dictionary(Of Integer, String)
                        For i As Integer = 0 To 10
                            ds.Add(i, "")
                        Next
                        For Each elem2 As XmlElement In elem1.ChildNodes
                            Select Case elem2.Name
                                '他の建築主_番号
                                Case SupportToolNodeName.他の建築主_番号
                                    ds.Item(0) = elem2.InnerXml
                                    '建築主_会社名カナ
                                Case SupportToolNodeName.建築主_会社名カナ
                                    ds.Item(1) = elem2.InnerXml
                                    '建築主_会社名 
                                Case SupportToolNodeName.建築主_会社名
                                    ds.Item(2) = elem2.InnerXml
                                    '建築主_氏名カナ 
                                Case SupportToolNodeName.建築主_氏名カナ
                                    ds.Item(3) = elem2.InnerXml
                                    '建築主_氏名
                                Case SupportToolNodeName.建築主_氏名
                                    ds.Item(4) = elem2.InnerXml
                                    '建築主_郵便番号
                                Case SupportToolNodeName.建築主_郵便番号
                                    ds.Item(5) = elem2.InnerXml
                                    '建築主_都道府県
                                Case SupportToolNodeName.建築主_都道府県
                                    ds.Item(6) = elem2.InnerXml
                                    '建築主_市区郡
                                Case SupportToolNodeName.建築主_市区郡
                                    ds.Item(7) = elem2.InnerXml
                                    '建築主_区町村
                                Case SupportToolNodeName.建築主_区町村
                                    ds.Item(8) = elem2.InnerXml
                                    '建築主_番地
                                Case SupportToolNodeName.建築主_番地
                                    ds.Item(9) = elem2.InnerXml
                                    '建築主_電話番号
                                Case SupportToolNodeName.建築主_電話番号
                                    ds.Item(10) = elem2.InnerXml
                            End Select
                        Next
                        Dim fromColumn As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                        Dim fromColumn2 As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                        ' The numbers are offset by one: 番号 "2" fills 建築主１, and so on up to "6"
                        ' for 建築主５. Any other value, including "1", leaves both bounds at None,
                        ' and the entry is not written.
                        Select Case ds.Item(0)
                            Case "2"
                                fromColumn = DocumentApplicationSummaryKeys.建築主１会社名フリガナ
                                fromColumn2 = DocumentApplicationSummaryKeys.建築主１電話番号
                            Case "3"
                                fromColumn = DocumentApplicationSummaryKeys.建築主２会社名フリガナ
                                fromColumn2 = DocumentApplicationSummaryKeys.建築主２電話番号
                            Case "4"
                                fromColumn = DocumentApplicationSummaryKeys.建築主３会社名フリガナ
                                fromColumn2 = DocumentApplicationSummaryKeys.建築主３電話番号
                            Case "5"
                                fromColumn = DocumentApplicationSummaryKeys.建築主４会社名フリガナ
                                fromColumn2 = DocumentApplicationSummaryKeys.建築主４電話番号
                            Case "6"
                                fromColumn = DocumentApplicationSummaryKeys.建築主５会社名フリガナ
                                fromColumn2 = DocumentApplicationSummaryKeys.建築主５電話番号
                        End Select
                        ' The loop walks the enum from the first key to the last key of the chosen
                        ' slot and writes ds(1), ds(2) and so on. It therefore relies on the keys
                        ' from 会社名フリガナ to 電話番号 being consecutive values in dictionary order. The
                        ' exit test stops after index 10. For example, 番号 "4" writes indexes 1 to
                        ' 10 into the 建築主３ keys.
                        If fromColumn <> DocumentApplicationSummaryKeys.None AndAlso fromColumn2 <> DocumentApplicationSummaryKeys.None Then
                            Dim i As Integer = 1
                            For j As DocumentApplicationSummaryKeys = fromColumn To fromColumn2
                                _CurAppSummary.SetValue(j, ds.Item(i))
                                i += 1
                                If i > ds.Count - 1 Then Exit For
                            Next
                        End If

                        ds.Clear()
                End Select
            Next
            node = Nothing
        End If

        '第二面プロパティ③(代理者)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.代理者)
        ' The 代理者 group stores the office name as 代理者会社名 and reads no qualification or
        ' registration elements, unlike the 設計者 group below.
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    '代設監_氏名
                    Case SupportToolNodeName.代設監_氏名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者氏名, elem1.InnerXml)
                        '代設監_事務所名
                    Case SupportToolNodeName.代設監_事務所名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者会社名, elem1.InnerXml)
                        '代設監_郵便番号 
                    Case SupportToolNodeName.代設監_郵便番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者郵便番号, elem1.InnerXml)
                        '代設監_都道府県 
                    Case SupportToolNodeName.代設監_都道府県
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者都道府県, elem1.InnerXml)
                        '代設監_市区郡 
                    Case SupportToolNodeName.代設監_市区郡
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者市区郡, elem1.InnerXml)
                        '代設監_区町村 
                    Case SupportToolNodeName.代設監_区町村
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者区町村, elem1.InnerXml)
                        '代設監_番地 
                    Case SupportToolNodeName.代設監_番地
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者番地, elem1.InnerXml)
                        '代設監_電話番号
                    Case SupportToolNodeName.代設監_電話番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.代理者電話番号, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If

        '第二面プロパティ④(設計監理者)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.設計者)
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    '代設監_種別 
                    Case SupportToolNodeName.代設監_種別
                        ' Qualification text becomes a code: "一級" gives "1", "二級" gives "2", and
                        ' any other text, including empty, stores "".
                        Dim strSubjectBusinessOfficeArchitect As String = ""
                        Select Case elem1.InnerXml
                            Case "一級" : strSubjectBusinessOfficeArchitect = "1"
                            Case "二級" : strSubjectBusinessOfficeArchitect = "2"
                            Case Else : strSubjectBusinessOfficeArchitect = ""
                        End Select
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者資格, strSubjectBusinessOfficeArchitect)
                        '代設監_建設業許可 
                    Case SupportToolNodeName.代設監_建設業許可
                        ' The file's 建設業許可 element is stored under the 資格入力 key, and 事務所建設業許可
                        ' further down under 事務所名入力. The 工事監理者 block keeps the same pairings.
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者資格入力, elem1.InnerXml)
                        '代設監_登録番号 
                    Case SupportToolNodeName.代設監_登録番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者登録, elem1.InnerXml)
                        '代設監_氏名 
                    Case SupportToolNodeName.代設監_氏名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者氏名, elem1.InnerXml)
                        '代設監_事務所種別 
                    Case SupportToolNodeName.代設監_事務所種別
                        Dim strSubjectBusiness As String = ""
                        Select Case elem1.InnerXml
                            Case "一級" : strSubjectBusiness = "1"
                            Case "二級" : strSubjectBusiness = "2"
                            Case Else : strSubjectBusiness = ""
                        End Select
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者事務所資格, strSubjectBusiness)
                        '代設監_事務所建設業許可 
                    Case SupportToolNodeName.代設監_事務所建設業許可
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者事務所名入力, elem1.InnerXml)
                        '代設監_事務所登録番号 
                    Case SupportToolNodeName.代設監_事務所登録番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者知事登録, elem1.InnerXml)
                        '代設監_事務所名
                    Case SupportToolNodeName.代設監_事務所名
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者事務所名, elem1.InnerXml)
                        '代設監_郵便番号 
                    Case SupportToolNodeName.代設監_郵便番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者郵便番号, elem1.InnerXml)
                        '代設監_都道府県 
                    Case SupportToolNodeName.代設監_都道府県
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者都道府県, elem1.InnerXml)
                        '代設監_市区郡 
                    Case SupportToolNodeName.代設監_市区郡
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者市区郡, elem1.InnerXml)
                        '代設監_区町村 
                    Case SupportToolNodeName.代設監_区町村
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者区町村, elem1.InnerXml)
                        '代設監_番地 
                    Case SupportToolNodeName.代設監_番地
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者番地, elem1.InnerXml)
                        '代設監_電話番号
                    Case SupportToolNodeName.代設監_電話番号
                        _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.設計者電話番号, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If
        '第二面プロパティ①(設計その他の設計者欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.その他の設計者)
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.他の設計者  '他の設計者
                        ' Other designer entries use indexes 0 to 14. Index 0 is the number, and 1
                        ' to 14 hold the fields in key order from 氏名 to 電話番号. 種別 and 事務所種別 are
                        ' converted to "1", "2" or "" as for the main designer.
                        Dim ds As System.Collections.Generic.Dictionary(Of Integer, String) = New System.Collections.Generic.Dictionary(Of Integer, String)
                        For i As Integer = 0 To 14
                            ds.Add(i, "")
                        Next
                        For Each elem2 As XmlElement In elem1.ChildNodes
                            Select Case elem2.Name
                                '他の設計者_番号
                                Case SupportToolNodeName.他の設計者_番号
                                    ds.Item(0) = elem2.InnerXml
                                    '代設監_氏名
                                Case SupportToolNodeName.代設監_氏名
                                    ds.Item(1) = elem2.InnerXml
                                    '代設監_種別
                                Case SupportToolNodeName.代設監_種別
                                    Select Case elem2.InnerXml
                                        Case "一級" : ds.Item(2) = "1"
                                        Case "二級" : ds.Item(2) = "2"
                                        Case Else : ds.Item(2) = ""
                                    End Select
                                    '代設監_建設業許可 
                                Case SupportToolNodeName.代設監_建設業許可
                                    ds.Item(3) = elem2.InnerXml
                                    '代設監_登録番号 
                                Case SupportToolNodeName.代設監_登録番号
                                    ds.Item(4) = elem2.InnerXml
                                    '代設監_事務所名 
                                Case SupportToolNodeName.代設監_事務所名
                                    ds.Item(5) = elem2.InnerXml
                                    '代設監_事務所種別  
                                Case SupportToolNodeName.代設監_事務所種別
                                    Select Case elem2.InnerXml
                                        Case "一級" : ds.Item(6) = "1"
                                        Case "二級" : ds.Item(6) = "2"
                                        Case Else : ds.Item(6) = ""
                                    End Select
                                    '代設監_事務所建設業許可 
                                Case SupportToolNodeName.代設監_事務所建設業許可
                                    ds.Item(7) = elem2.InnerXml
                                    '代設監_事務所登録番号
                                Case SupportToolNodeName.代設監_事務所登録番号
                                    ds.Item(8) = elem2.InnerXml
                                    '代設監_郵便番号
                                Case SupportToolNodeName.代設監_郵便番号
                                    ds.Item(9) = elem2.InnerXml
                                    '代設監_都道府県
                                Case SupportToolNodeName.代設監_都道府県
                                    ds.Item(10) = elem2.InnerXml
                                    '代設監_市区郡 
                                Case SupportToolNodeName.代設監_市区郡
                                    ds.Item(11) = elem2.InnerXml
                                    '代設監_区町村 
                                Case SupportToolNodeName.代設監_区町村
                                    ds.Item(12) = elem2.InnerXml
                                    '代設監_番地
                                Case SupportToolNodeName.代設監_番地
                                    ds.Item(13) = elem2.InnerXml
                                    '代設監_電話番号
                                Case SupportToolNodeName.代設監_電話番号
                                    ds.Item(14) = elem2.InnerXml
                            End Select
                        Next
                        Dim fromColumn As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                        Dim fromColumn2 As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                        ' As with the other 建築主, 番号 "2" to "6" map to 設計者１ to 設計者５. The fourteen
                        ' values go to the consecutive keys from 設計者N氏名 to 設計者N電話番号, and the exit
                        ' test stops after index 14.
                        Select Case ds.Item(0)
                            Case "2"
                                fromColumn = DocumentApplicationSummaryKeys.設計者１氏名
                                fromColumn2 = DocumentApplicationSummaryKeys.設計者１電話番号
                            Case "3"
                                fromColumn = DocumentApplicationSummaryKeys.設計者２氏名
                                fromColumn2 = DocumentApplicationSummaryKeys.設計者２電話番号
                            Case "4"
                                fromColumn = DocumentApplicationSummaryKeys.設計者３氏名
                                fromColumn2 = DocumentApplicationSummaryKeys.設計者３電話番号
                            Case "5"
                                fromColumn = DocumentApplicationSummaryKeys.設計者４氏名
                                fromColumn2 = DocumentApplicationSummaryKeys.設計者４電話番号
                            Case "6"
                                fromColumn = DocumentApplicationSummaryKeys.設計者５氏名
                                fromColumn2 = DocumentApplicationSummaryKeys.設計者５電話番号
                        End Select
                        If fromColumn <> DocumentApplicationSummaryKeys.None AndAlso fromColumn2 <> DocumentApplicationSummaryKeys.None Then
                            Dim i As Integer = 1
                            For j As DocumentApplicationSummaryKeys = fromColumn To fromColumn2
                                _CurAppSummary.SetValue(j, ds.Item(i))
                                i += 1
                                If i > ds.Count - 1 Then Exit For
                            Next
                        End If
                        ds.Clear()
                End Select
            Next
            node = Nothing
        End If
        '第二面プロパティ③(申請者等備考欄)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.備考_名称or工事名)
        ' This one element feeds two places: the 申請者等備考 field and the document's SubjectName, so
        ' the import also replaces the subject name.
        If node IsNot Nothing Then
            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.申請者等備考, node.InnerXml)
            Me._root.ActiveDocument.Properties.SubjectName = node.InnerXml

            node = Nothing
        End If

        '第二面プロパティ⑤(工事監理者、２面が建設の場合）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        If Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 OrElse _
           Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            ' 工事監理者, 工事施工者 and their lists of other persons are read only for 建設 and 変更建設
            ' projects. For other modes those summary fields stay cleared, even when the file
            ' contains them.
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.工事監理者)
            If node IsNot Nothing Then
                For Each elem1 As XmlElement In node.ChildNodes
                    Select Case elem1.Name
                        '代設監_種別 
                        Case SupportToolNodeName.代設監_種別
                            Dim strSubjectBusinessOfficeArchitect As String = ""
                            Select Case elem1.InnerXml
                                Case "一級" : strSubjectBusinessOfficeArchitect = "1"
                                Case "二級" : strSubjectBusinessOfficeArchitect = "2"
                                Case Else : strSubjectBusinessOfficeArchitect = ""
                            End Select
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者資格, strSubjectBusinessOfficeArchitect)
                            '代設監_建設業許可 
                        Case SupportToolNodeName.代設監_建設業許可
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者資格入力, elem1.InnerXml)
                            '代設監_登録番号 
                        Case SupportToolNodeName.代設監_登録番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者登録, elem1.InnerXml)
                            '代設監_氏名 
                        Case SupportToolNodeName.代設監_氏名
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者氏名, elem1.InnerXml)
                            '代設監_事務所種別 
                        Case SupportToolNodeName.代設監_事務所種別
                            Dim strSubjectBusiness As String = ""
                            Select Case elem1.InnerXml
                                Case "一級" : strSubjectBusiness = "1"
                                Case "二級" : strSubjectBusiness = "2"
                                Case Else : strSubjectBusiness = ""
                            End Select
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者事務所資格, strSubjectBusiness)
                            '代設監_事務所建設業許可 
                        Case SupportToolNodeName.代設監_事務所建設業許可
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者事務所名入力, elem1.InnerXml)
                            '代設監_事務所登録番号 
                        Case SupportToolNodeName.代設監_事務所登録番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者知事登録, elem1.InnerXml)
                            '代設監_事務所名
                        Case SupportToolNodeName.代設監_事務所名
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者事務所名, elem1.InnerXml)
                            '代設監_郵便番号 
                        Case SupportToolNodeName.代設監_郵便番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者郵便番号, elem1.InnerXml)
                            '代設監_都道府県 
                        Case SupportToolNodeName.代設監_都道府県
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者都道府県, elem1.InnerXml)
                            '代設監_市区郡 
                        Case SupportToolNodeName.代設監_市区郡
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者市区郡, elem1.InnerXml)
                            '代設監_区町村 
                        Case SupportToolNodeName.代設監_区町村
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者区町村, elem1.InnerXml)
                            '代設監_番地 
                        Case SupportToolNodeName.代設監_番地
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者番地, elem1.InnerXml)
                            '代設監_電話番号
                        Case SupportToolNodeName.代設監_電話番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事監理者電話番号, elem1.InnerXml)
                    End Select
                Next
                node = Nothing
            End If
            '第二面プロパティ⑥(工事監理その他の監理者欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.その他の工事監理者)
            If node IsNot Nothing Then
                For Each elem1 As XmlElement In node.ChildNodes
                    Select Case elem1.Name
                        Case SupportToolNodeName.他の監理者  '他の監理者
                            ' Other supervisor entries use the same fifteen-index layout and the
                            ' same offset numbering as the other designers, and they write to
                            ' 工事監理者１ to 工事監理者５.
                            Dim ds As System.Collections.Generic.Dictionary(Of Integer, String) = New System.Collections.Generic.Dictionary(Of Integer, String)
                            For i As Integer = 0 To 14
                                ds.Add(i, "")
                            Next
                            For Each elem2 As XmlElement In elem1.ChildNodes
                                Select Case elem2.Name
                                    '他の監理者_番号
                                    Case SupportToolNodeName.他の監理者_番号
                                        ds.Item(0) = elem2.InnerXml
                                        '代設監_氏名
                                    Case SupportToolNodeName.代設監_氏名
                                        ds.Item(1) = elem2.InnerXml
                                        '代設監_種別
                                    Case SupportToolNodeName.代設監_種別
                                        Select Case elem2.InnerXml
                                            Case "一級" : ds.Item(2) = "1"
                                            Case "二級" : ds.Item(2) = "2"
                                            Case Else : ds.Item(2) = ""
                                        End Select
                                        '代設監_建設業許可 
                                    Case SupportToolNodeName.代設監_建設業許可
                                        ds.Item(3) = elem2.InnerXml
                                        '代設監_登録番号 
                                    Case SupportToolNodeName.代設監_登録番号
                                        ds.Item(4) = elem2.InnerXml
                                        '代設監_事務所名 
                                    Case SupportToolNodeName.代設監_事務所名
                                        ds.Item(5) = elem2.InnerXml
                                        '代設監_事務所種別  
                                    Case SupportToolNodeName.代設監_事務所種別
                                        Select Case elem2.InnerXml
                                            Case "一級" : ds.Item(6) = "1"
                                            Case "二級" : ds.Item(6) = "2"
                                            Case Else : ds.Item(6) = ""
                                        End Select
                                        '代設監_事務所建設業許可 
                                    Case SupportToolNodeName.代設監_事務所建設業許可
                                        ds.Item(7) = elem2.InnerXml
                                        '代設監_事務所登録番号
                                    Case SupportToolNodeName.代設監_事務所登録番号
                                        ds.Item(8) = elem2.InnerXml
                                        '代設監_郵便番号
                                    Case SupportToolNodeName.代設監_郵便番号
                                        ds.Item(9) = elem2.InnerXml
                                        '代設監_都道府県
                                    Case SupportToolNodeName.代設監_都道府県
                                        ds.Item(10) = elem2.InnerXml
                                        '代設監_市区郡 
                                    Case SupportToolNodeName.代設監_市区郡
                                        ds.Item(11) = elem2.InnerXml
                                        '代設監_区町村 
                                    Case SupportToolNodeName.代設監_区町村
                                        ds.Item(12) = elem2.InnerXml
                                        '代設監_番地
                                    Case SupportToolNodeName.代設監_番地
                                        ds.Item(13) = elem2.InnerXml
                                        '代設監_電話番号
                                    Case SupportToolNodeName.代設監_電話番号
                                        ds.Item(14) = elem2.InnerXml
                                End Select
                            Next

                            Dim fromColumn As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                            Dim fromColumn2 As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                            Select Case ds.Item(0)
                                Case "2"
                                    fromColumn = DocumentApplicationSummaryKeys.工事監理者１氏名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事監理者１電話番号
                                Case "3"
                                    fromColumn = DocumentApplicationSummaryKeys.工事監理者２氏名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事監理者２電話番号
                                Case "4"
                                    fromColumn = DocumentApplicationSummaryKeys.工事監理者３氏名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事監理者３電話番号
                                Case "5"
                                    fromColumn = DocumentApplicationSummaryKeys.工事監理者４氏名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事監理者４電話番号
                                Case "6"
                                    fromColumn = DocumentApplicationSummaryKeys.工事監理者５氏名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事監理者５電話番号
                            End Select
                            If fromColumn <> DocumentApplicationSummaryKeys.None AndAlso fromColumn2 <> DocumentApplicationSummaryKeys.None Then
                                Dim i As Integer = 1
                                For j As DocumentApplicationSummaryKeys = fromColumn To fromColumn2
                                    _CurAppSummary.SetValue(j, ds.Item(i))
                                    i += 1
                                    If i > ds.Count - 1 Then Exit For
                                Next
                            End If
                            ds.Clear()
                    End Select
                Next
                node = Nothing
            End If
            '第二面プロパティ⑦(工事施工者欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.工事施工者)
            If node IsNot Nothing Then
                For Each elem1 As XmlElement In node.ChildNodes
                    ' The builder group has no qualification conversion; its 施工_営業所名 element is
                    ' stored as 工事施工者会社名.
                    Select Case elem1.Name
                        '施工_氏名 
                        Case SupportToolNodeName.施工_氏名
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者氏名, elem1.InnerXml)
                            '施工_建設業許可 
                        Case SupportToolNodeName.施工_建設業許可
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者建設業の許可, elem1.InnerXml)
                            '施工_登録番号 
                        Case SupportToolNodeName.施工_登録番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者建設業番号, elem1.InnerXml)
                            '施工_営業所名 
                        Case SupportToolNodeName.施工_営業所名
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者会社名, elem1.InnerXml)
                            '施工_郵便番号  
                        Case SupportToolNodeName.施工_郵便番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者郵便番号, elem1.InnerXml)
                            '施工_都道府県 
                        Case SupportToolNodeName.施工_都道府県
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者都道府県, elem1.InnerXml)
                            '施工_市区郡 
                        Case SupportToolNodeName.施工_市区郡
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者市区郡, elem1.InnerXml)
                            '施工_区町村 
                        Case SupportToolNodeName.施工_区町村
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者区町村, elem1.InnerXml)
                            '施工_番地
                        Case SupportToolNodeName.施工_番地
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者番地, elem1.InnerXml)
                            '施工_電話番号　精査が必要
                        Case SupportToolNodeName.施工_電話番号
                            _CurAppSummary.SetValue(DocumentApplicationSummaryKeys.工事施工者電話番号, elem1.InnerXml)
                    End Select
                Next
                node = Nothing
            End If
            '第二面プロパティ⑧(工事施工その他の施工者欄）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第二面 & "/" & SupportToolNodeName.その他の工事施工者)
            If node IsNot Nothing Then
                For Each elem1 As XmlElement In node.ChildNodes
                    Select Case elem1.Name
                        Case SupportToolNodeName.他の施工者  '他の施工者
                            ' Other builder entries use indexes 0 to 10, with 営業所名 at index 1 and
                            ' 氏名 at index 2. This matches the key order from 工事施工者N会社名 to
                            ' 工事施工者N電話番号 that the loop below walks.
                            Dim ds As System.Collections.Generic.Dictionary(Of Integer, String) = New System.Collections.Generic.Dictionary(Of Integer, String)
                            For i As Integer = 0 To 10
                                ds.Add(i, "")
                            Next
                            For Each elem2 As XmlElement In elem1.ChildNodes
                                Select Case elem2.Name
                                    '他の施工者_番号
                                    Case SupportToolNodeName.他の施工者_番号
                                        ds.Item(0) = elem2.InnerXml
                                        '施工_営業所名 
                                    Case SupportToolNodeName.施工_営業所名
                                        ds.Item(1) = elem2.InnerXml
                                        '施工_氏名 
                                    Case SupportToolNodeName.施工_氏名
                                        ds.Item(2) = elem2.InnerXml
                                        '施工_建設業許可 
                                    Case SupportToolNodeName.施工_建設業許可
                                        ds.Item(3) = elem2.InnerXml
                                        '施工_登録番号 
                                    Case SupportToolNodeName.施工_登録番号
                                        ds.Item(4) = elem2.InnerXml
                                        '施工_郵便番号  
                                    Case SupportToolNodeName.施工_郵便番号
                                        ds.Item(5) = elem2.InnerXml
                                        '施工_都道府県 
                                    Case SupportToolNodeName.施工_都道府県
                                        ds.Item(6) = elem2.InnerXml
                                        '施工_市区郡 
                                    Case SupportToolNodeName.施工_市区郡
                                        ds.Item(7) = elem2.InnerXml
                                        '施工_区町村 
                                    Case SupportToolNodeName.施工_区町村
                                        ds.Item(8) = elem2.InnerXml
                                        '施工_番地
                                    Case SupportToolNodeName.施工_番地
                                        ds.Item(9) = elem2.InnerXml
                                        '施工_電話番号　精査が必要
                                    Case SupportToolNodeName.施工_電話番号
                                        ds.Item(10) = elem2.InnerXml
                                End Select
                            Next

                            Dim fromColumn As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                            Dim fromColumn2 As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                            Select Case ds.Item(0)
                                Case "2"
                                    fromColumn = DocumentApplicationSummaryKeys.工事施工者１会社名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事施工者１電話番号
                                Case "3"
                                    fromColumn = DocumentApplicationSummaryKeys.工事施工者２会社名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事施工者２電話番号
                                Case "4"
                                    fromColumn = DocumentApplicationSummaryKeys.工事施工者３会社名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事施工者３電話番号
                                Case "5"
                                    fromColumn = DocumentApplicationSummaryKeys.工事施工者４会社名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事施工者４電話番号
                                Case "6"
                                    fromColumn = DocumentApplicationSummaryKeys.工事施工者５会社名
                                    fromColumn2 = DocumentApplicationSummaryKeys.工事施工者５電話番号
                            End Select
                            If fromColumn <> DocumentApplicationSummaryKeys.None AndAlso fromColumn2 <> DocumentApplicationSummaryKeys.None Then
                                Dim i As Integer = 1
                                For j As DocumentApplicationSummaryKeys = fromColumn To fromColumn2
                                    _CurAppSummary.SetValue(j, ds.Item(i))
                                    i += 1
                                    If i > ds.Count - 1 Then Exit For
                                Next
                            End If
                            ds.Clear()
                    End Select
                Next
                node = Nothing
            End If
        End If


        '第三面プロパティ①(地名地番欄)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.地名地番)
        ' The lot location and the residence display use the same child names, 三面_都道府県 to 三面_番地,
        ' but write to different keys: the 地名 keys here and the 表示 keys in the next block.
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.三面_都道府県
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地名都道府県, elem1.InnerXml)
                    Case SupportToolNodeName.三面_市区郡
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地名市区郡, elem1.InnerXml)
                    Case SupportToolNodeName.三面_区町村
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地名区町村, elem1.InnerXml)
                    Case SupportToolNodeName.三面_番地
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地名番地, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If
        '第三面プロパティ②(住居表示欄)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.住居表示)
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.三面_都道府県
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.表示都道府県, elem1.InnerXml)
                    Case SupportToolNodeName.三面_市区郡
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.表示市区郡, elem1.InnerXml)
                    Case SupportToolNodeName.三面_区町村
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.表示区町村, elem1.InnerXml)
                    Case SupportToolNodeName.三面_番地
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.表示番地, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If
        '第三面プロパティ③(都市計画区域の内外の別等)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.都市計画区域の内外の別等)
        If node IsNot Nothing Then
            ' The area flags are packed into one decimal number, and each flag is multiplied by
            ' its own power of ten. 都市計画区域内 weighs 100000, 準都市計画区域内 10000 and the outside-both
            ' flag 1000. The sub-division flags weigh 100, 10 and 1.
            Dim keihi As Integer = 0
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.都市計画区域内
                        ' IsNumeric guards the conversion, so text such as "" or "x" adds 0, while
                        ' "1" adds the full weight.
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 100000, 0))
                    Case SupportToolNodeName.準都市計画区域内
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 10000, 0))
                    Case SupportToolNodeName.都市計画区域及び準都市計画区域外
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 1000, 0))
                    Case SupportToolNodeName.都市計画区域区分
                        ' The sub-division flags are added only when keihi is exactly 100000 at
                        ' the moment the 都市計画区域区分 element is read. That element must therefore
                        ' follow the area flags, and any second area flag set skips it. For
                        ' example, 都市計画区域内 "1" followed by 市街化調整区域 "1" gives 100010.
                        If keihi = 100000 Then '都市計画区域内の選択の場合
                            For Each elem2 As XmlElement In elem1.ChildNodes
                                Select Case elem2.Name
                                    Case SupportToolNodeName.市街化区域
                                        keihi = keihi + (If(IsNumeric(elem2.InnerXml), CInt(elem2.InnerXml) * 100, 0))
                                    Case SupportToolNodeName.市街化調整区域
                                        keihi = keihi + (If(IsNumeric(elem2.InnerXml), CInt(elem2.InnerXml) * 10, 0))
                                    Case SupportToolNodeName.区域区分非設定
                                        keihi = keihi + (If(IsNumeric(elem2.InnerXml), CInt(elem2.InnerXml) * 1, 0))
                                End Select
                            Next
                        End If
                End Select
            Next
            Dim tochikeikaku As Short = 0
            ' The packed number selects the stored code. A sum not listed, such as 0 when no flag
            ' is set or 110000 when two areas are set, leaves tochikeikaku at 0, and "0" is
            ' written. For example, 100110 stores "23".
            Select Case keihi
                Case 100000
                    '市街化区域
                    tochikeikaku = 1
                Case 100100
                    '市街化区域以外の都市計画区域内（市街化調整区域）
                    tochikeikaku = 2
                Case 100010
                    '市街化区域以外の都市計画区域内（区分非設定）
                    tochikeikaku = 3
                Case 100110
                    '市街化区域以外の都市計画区域内
                    tochikeikaku = 23
                Case 100001
                    '準都市計画区域内
                    tochikeikaku = 4
                Case 10000
                    '都市計画区域及び準都市計画区域外（知事指定なし）
                    tochikeikaku = 5
                Case 1000
                    '都市計画区域及び準都市計画区域外（知事指定あり）
                    tochikeikaku = 6
            End Select
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.都市計画区域, tochikeikaku.ToString)
            node = Nothing
        End If
        '第三面プロパティ④(防火地域)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.防火地域)
        If node IsNot Nothing Then
            ' The fire zones are packed the same way, with weights 100, 10 and 1. For example,
            ' 防火地域 "1" with 指定なし "1" gives 101 and stores "5". A flag value other than 0 or 1, or
            ' no flag at all, gives an unlisted sum and stores "0".
            Dim keihi As Integer = 0
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    Case SupportToolNodeName.防火地域
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 100, 0))
                    Case SupportToolNodeName.準防火地域
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 10, 0))
                    Case SupportToolNodeName.指定なし
                        keihi = keihi + (If(IsNumeric(elem1.InnerXml), CInt(elem1.InnerXml) * 1, 0))
                End Select
            Next
            Dim bokaChiiki As Short = 0
            Select Case keihi
                Case 100
                    '防火地域
                    bokaChiiki = 1
                Case 10
                    '準防火地域
                    bokaChiiki = 2
                Case 1
                    '指定なし
                    bokaChiiki = 3
                Case 110
                    '準防火地域以外の防火地域
                    bokaChiiki = 4
                Case 101
                    '防火地域以外の準防火地域
                    bokaChiiki = 5
                Case 11
                    '準防火地域のうち防火地域
                    bokaChiiki = 6
                Case 111
                    '防火地域及び準防火地域以外
                    bokaChiiki = 7
            End Select
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.防火地域, bokaChiiki.ToString)
            node = Nothing
        End If
        '第三面プロパティ⑤(地名地番欄)★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.敷地面積合計)
        If node IsNot Nothing Then
            ' The site area is copied as text exactly as it appears in the file; nothing here
            ' parses it as a number.
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.敷地面積, node.InnerXml)
            node = Nothing
        End If

        '第三面プロパティ⑥(建て方)（主要用途_区分）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.主要用途_区分)
        If node IsNot Nothing Then


            ' Only the usage codes "08020" and "08030" set 建て方, to "長屋" and "共同住宅等"; any other
            ' code leaves it cleared.
            If node.InnerXml = "08020" Then  '長屋
                _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.建て方, "長屋")
            ElseIf node.InnerXml = "08030" Then ' 共同住宅
                _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.建て方, "共同住宅等")
            End If

            node = Nothing
        End If


        '第三面 建築面積　&　建築面積
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.建築面積建築物全体合計)
        ' The whole-building total is preferred. The 申請部分 area is read only when the total element
        ' is absent, not when it is present but empty.
        If node IsNot Nothing Then
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.建築面積, node.InnerXml)
            node = Nothing
        Else
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.建築面積申請部分)
            If node IsNot Nothing Then
                _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.建築面積, node.InnerXml)
                node = Nothing
            End If
        End If

        '第三面プロパティ⑦(延べ面積）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.延べ面積申請部分)
        ' 延べ面積 is read only from the 申請部分 element; unlike 建築面積, it has no fallback to a
        ' whole-building value.
        If node IsNot Nothing Then
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.延べ面積, node.InnerXml)
            node = Nothing
        End If
        '第三面プロパティ⑧(建築物の高さ等）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.建築物の高さ等)
        If node IsNot Nothing Then
            For Each elem1 As XmlElement In node.ChildNodes
                Select Case elem1.Name
                    '最高の高さ
                    Case SupportToolNodeName.最高の高さ
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.最高の高さ, elem1.InnerXml)
                        '階数_地上
                    Case SupportToolNodeName.階数_地上
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地上, elem1.InnerXml)
                        '階数_地下
                    Case SupportToolNodeName.階数_地下
                        _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.地下, elem1.InnerXml)
                End Select
            Next
            node = Nothing
        End If

        '第四面プロパティ⑨(最高の軒の高さ）★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        node = elemリスト型.SelectSingleNode(SupportToolNodeName.第四面軒高さ)
        ' The eave height is looked up by the single name 第四面軒高さ relative to the list element,
        ' without the 第三面 prefix used by the lookups above.
        If node IsNot Nothing Then
            _CurAppArcInfo.SetValue(DocumentApplicationBuildingKeys.最高の軒の高さ, node.InnerXml)
            node = Nothing
        End If

        ' Construction dates are read only for 建設 and 変更建設 projects; for every other mode the
        ' construction outline section stays cleared.
        If Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 OrElse _
           Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            Dim txtNengappi As String

            '工事着手予定年月日
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.工事着手予定年月日)
            If node IsNot Nothing Then
                ' A date must be exactly eight characters. It is rewritten with slashes after the
                ' fourth and sixth characters, giving the form YYYY/MM/DD. Any other length is
                ' ignored and the field stays cleared, and the characters are not checked to be
                ' digits.
                If node.InnerXml.Length = 8 Then
                    txtNengappi = node.InnerXml.Substring(0, 4) & "/"
                    txtNengappi = txtNengappi + node.InnerXml.Substring(4, 2) & "/"
                    txtNengappi = txtNengappi + node.InnerXml.Substring(6, 2)
                    _CurApplicationConstructionOutline.SetValue(DocumentApplicationConstructionOutlineKeys.工事着手年月日, txtNengappi)
                End If
                node = Nothing
            End If

            '工事完了予定年月日
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.工事完了予定年月日)
            If node IsNot Nothing Then
                ' The completion date follows the same eight-character rule as the start date
                ' above.
                If node.InnerXml.Length = 8 Then
                    txtNengappi = node.InnerXml.Substring(0, 4) & "/"
                    txtNengappi = txtNengappi + node.InnerXml.Substring(4, 2) & "/"
                    txtNengappi = txtNengappi + node.InnerXml.Substring(6, 2)
                    _CurApplicationConstructionOutline.SetValue(DocumentApplicationConstructionOutlineKeys.工事完了予定年月日, txtNengappi)
                End If
                node = Nothing
            End If

            ' outlineKey carries the computed enum key from the date case to the process case of the
            ' same entry.
            Dim outlineKey As Integer
            '特定工程工事終了予定年月日
            node = elemリスト型.SelectSingleNode(SupportToolNodeName.第三面 & "/" & SupportToolNodeName.特定工程工事終了予定年月日)
            If node IsNot Nothing Then
                ' The container and its entries share the name 特定工程工事終了予定年月日, and only children
                ' with that name are read as entries.
                For Each elem1 As XmlElement In node.ChildNodes
                    If elem1.Name = SupportToolNodeName.特定工程工事終了予定年月日 Then
                        ' keyOffset is reset for every entry. Within an entry, 番号 must come before
                        ' 予定年月日 and 特定工程, or they are written with the offset still at 0.
                        Dim keyOffset As Integer = 0
                        For Each elem2 As XmlElement In elem1.ChildNodes
                            Select Case elem2.Name
                                '番号 
                                Case SupportToolNodeName.番号
                                    If IsNumeric(elem2.InnerXml) Then
                                        ' Each numbered entry gets its own stride of 10 keys. 番号
                                        ' "3" gives keyOffset = 20, so the date goes to key 220 and the
                                        ' process name to key 221. An entry without a numeric 番号
                                        ' keeps keyOffset = 0 and writes to keys 200 and 201.
                                        keyOffset = (CInt(elem2.InnerXml) - 1) * 10
                                    End If
                                    '予定年月日 
                                Case SupportToolNodeName.予定年月日
                                    ' The same eight-character rule applies here. A date of
                                    ' another length writes nothing, but the entry's 特定工程 name is
                                    ' still written.
                                    If elem2.InnerXml.Length = 8 Then
                                        txtNengappi = elem2.InnerXml.Substring(0, 4) & "/"
                                        txtNengappi = txtNengappi + elem2.InnerXml.Substring(4, 2) & "/"
                                        txtNengappi = txtNengappi + elem2.InnerXml.Substring(6, 2)
                                        outlineKey = keyOffset + 200
                                        _CurApplicationConstructionOutline.SetValue(CType(outlineKey, DocumentApplicationConstructionOutlineKeys), txtNengappi)
                                    End If
                                    '特定工程
                                Case SupportToolNodeName.特定工程
                                    outlineKey = keyOffset + 201
                                    _CurApplicationConstructionOutline.SetValue(CType(outlineKey, DocumentApplicationConstructionOutlineKeys), elem2.InnerXml)
                            End Select
                        Next
                    End If
                Next
                node = Nothing
            End If
        End If


        '変数開放★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
        elemリスト型 = Nothing
        ' Reached only after every group has been processed; the cursor is reset, and True tells
        ' the click handler to mark the document imported and refresh the page.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Return True
    End Function
#End Region
End Class
End Namespace
