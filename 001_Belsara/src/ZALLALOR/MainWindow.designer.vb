Namespace ZALLALOR
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me._mainWindowMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.filesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.browsNewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.openMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.closeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.saveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fileSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.printMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.accessHistryStartSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.accessHistryEndSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.exitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.copyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.insertRowPasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.insertRowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.clearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.editCellMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.editSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._groupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._unitEvaluateItemSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.optionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.homePageMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.licenseSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.licenseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me._updateHistoryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.aboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._mainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.newToolButton = New System.Windows.Forms.ToolStripButton()
        Me.openToolButton = New System.Windows.Forms.ToolStripButton()
        Me.saveToolButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.printToolButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cutToolButton = New System.Windows.Forms.ToolStripButton()
        Me.copyToolButton = New System.Windows.Forms.ToolStripButton()
        Me.pasteToolButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.insertRowToolButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.clearToolButton = New System.Windows.Forms.ToolStripButton()
        Me.deleteToolButton = New System.Windows.Forms.ToolStripButton()
        Me._evaluatedToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me._mainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.mainStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mainStatusSheetCelcedLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._versionToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._mainContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._clientAreaPane = New System.Windows.Forms.Panel()
        Me._menuContainer = New System.Windows.Forms.Panel()
        Me._informationPanePanel = New System.Windows.Forms.Panel()
        Me._constructionModePanel = New System.Windows.Forms.Panel()
        Me._modifyListButton = New System.Windows.Forms.Button()
        Me._exportConstructionDocumentButton2 = New System.Windows.Forms.Button()
        Me._startModifyButton = New System.Windows.Forms.Button()
        Me._startModifyConstructionButton = New System.Windows.Forms.Button()
        Me._requestTimeSelectPanel = New System.Windows.Forms.Panel()
        Me._select20221001AfterButton = New System.Windows.Forms.Button()
        Me._selectDateExplainButton = New System.Windows.Forms.Button()
        Me._explainApplyLongTermLabel = New System.Windows.Forms.Label()
        Me._requestTimeSelectLabel = New System.Windows.Forms.Label()
        Me._changeRequestTimeButton = New System.Windows.Forms.Button()
        Me._select20220401AfterButton = New System.Windows.Forms.Button()
        Me._selectRequestTimeLabel = New System.Windows.Forms.Label()
        Me._select20220220AfterButton = New System.Windows.Forms.Button()
        Me._select20220219BeforeButton = New System.Windows.Forms.Button()
        Me._functionPanel = New System.Windows.Forms.Panel()
        Me._importDesignDocumentButton = New System.Windows.Forms.Button()
        Me._designModeControlPanel = New System.Windows.Forms.Panel()
        Me._isueReceptNumberButton = New System.Windows.Forms.Button()
        Me._revisionHistoryButton = New System.Windows.Forms.Button()
        Me._betweenCheckButton = New System.Windows.Forms.Button()
        Me._evaluatedButton = New System.Windows.Forms.Button()
        Me._checkCompletedButton = New System.Windows.Forms.Button()
        Me._outputXMLButton = New System.Windows.Forms.Button()
        Me._projectStateLabel = New System.Windows.Forms.Label()
        Me._modifyCountLabel = New System.Windows.Forms.Label()
        Me._designModePanel = New System.Windows.Forms.Panel()
        Me._modifyDesignButton = New System.Windows.Forms.Button()
        Me._exportConstructionDocumentButton = New System.Windows.Forms.Button()
        Me._startConstructionButton = New System.Windows.Forms.Button()
        Me._projectModePictureBox = New System.Windows.Forms.PictureBox()
        Me._evaluatedPictureBox = New System.Windows.Forms.PictureBox()
        Me._menuButtonPanel = New System.Windows.Forms.Panel()
        Me._longTermDummyLabel = New System.Windows.Forms.Label()
        Me._menuLongTermLabel = New System.Windows.Forms.Label()
        Me._menuLongTermButton = New System.Windows.Forms.Button()
        Me._menuLiquefactionLabel = New System.Windows.Forms.Label()
        Me._menuEvaluationItemSelectLabel = New System.Windows.Forms.Label()
        Me._menuEvaluationItemSelectButton = New System.Windows.Forms.Button()
        Me._modifyDisplayItemButton = New System.Windows.Forms.Button()
        Me._menuLiquefactionButton = New System.Windows.Forms.Button()
        Me._menuApplicationButton = New System.Windows.Forms.Button()
        Me._projectInformationGroupBox = New System.Windows.Forms.GroupBox()
        Me._outputXMLPublicButton = New System.Windows.Forms.Button()
        Me._printCompareIDLabel = New System.Windows.Forms.Label()
        Me._receiptDateLabel = New System.Windows.Forms.Label()
        Me._receiptDateTitleLabel = New System.Windows.Forms.Label()
        Me._lastUpdateDateLabel = New System.Windows.Forms.Label()
        Me._projectNameLabel = New System.Windows.Forms.Label()
        Me._receiptNumberLabel = New System.Windows.Forms.Label()
        Me._collationIDTitleLabel = New System.Windows.Forms.Label()
        Me._receiptNumberTitleLabel = New System.Windows.Forms.Label()
        Me._lastUpdateDateTitleLabel = New System.Windows.Forms.Label()
        Me._projectNameTitleLabel = New System.Windows.Forms.Label()
        Me._menuDiagramButton = New System.Windows.Forms.Button()
        Me._unitGroup = New System.Windows.Forms.GroupBox()
        Me._menuUnitSoundLabel = New System.Windows.Forms.Label()
        Me._menuUnitSecurityLabel = New System.Windows.Forms.Label()
        Me._menuUnitOldPersonCommonLabel = New System.Windows.Forms.Label()
        Me._menuUnitOldPersonExclusiveLabel = New System.Windows.Forms.Label()
        Me._menuUnitLightLabel = New System.Windows.Forms.Label()
        Me._menuUnitAirLabel = New System.Windows.Forms.Label()
        Me._menuUnitThermalLabel = New System.Windows.Forms.Label()
        Me._menuUnitRenewalLabel = New System.Windows.Forms.Label()
        Me._menuUnitMaintenanceLabel = New System.Windows.Forms.Label()
        Me._menuUnitFireLabel = New System.Windows.Forms.Label()
        Me._menuUnitSoundButton = New System.Windows.Forms.Button()
        Me._menuUnitSecurityButton = New System.Windows.Forms.Button()
        Me._menuUnitOldPersonCommonButton = New System.Windows.Forms.Button()
        Me._menuUnitOldPersonExclusiveButton = New System.Windows.Forms.Button()
        Me._menuUnitLightButton = New System.Windows.Forms.Button()
        Me._menuUnitAirButton = New System.Windows.Forms.Button()
        Me._menuUnitThermalButton = New System.Windows.Forms.Button()
        Me._menuUnitRenewalButton = New System.Windows.Forms.Button()
        Me._menuUnitMaintenanceButton = New System.Windows.Forms.Button()
        Me._menuUnitFireButton = New System.Windows.Forms.Button()
        Me._menuConfirmResultButton = New System.Windows.Forms.Button()
        Me._buildingGroup = New System.Windows.Forms.GroupBox()
        Me._menuBuildingUpdateLabel = New System.Windows.Forms.Label()
        Me._menuBuildingMaintenanceLabel = New System.Windows.Forms.Label()
        Me._menuBuildingDeterirationLabel = New System.Windows.Forms.Label()
        Me._menuBuildingFireLabel = New System.Windows.Forms.Label()
        Me._menuBuildingStructureLabel = New System.Windows.Forms.Label()
        Me._menuBuildingUpdateButton = New System.Windows.Forms.Button()
        Me._menuBuildingMaintenanceButton = New System.Windows.Forms.Button()
        Me._menuBuildingDeterirationButton = New System.Windows.Forms.Button()
        Me._menuBuildingFireButton = New System.Windows.Forms.Button()
        Me._menuBuildingStructureButton = New System.Windows.Forms.Button()
        Me._modifyDisplayItemLabel = New System.Windows.Forms.Label()
        Me._menuApplicationLabel = New System.Windows.Forms.Label()
        Me._menuConfirmResultLabel = New System.Windows.Forms.Label()
        Me._menuDiagramLabel = New System.Windows.Forms.Label()
        Me._saveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me._mainWindowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me._select20230401AfterButton = New System.Windows.Forms.Button()
        Me._mainWindowMenuStrip.SuspendLayout()
        Me._mainToolStrip.SuspendLayout()
        Me._mainStatusStrip.SuspendLayout()
        Me._clientAreaPane.SuspendLayout()
        Me._menuContainer.SuspendLayout()
        Me._informationPanePanel.SuspendLayout()
        Me._constructionModePanel.SuspendLayout()
        Me._requestTimeSelectPanel.SuspendLayout()
        Me._functionPanel.SuspendLayout()
        Me._designModeControlPanel.SuspendLayout()
        Me._designModePanel.SuspendLayout()
        CType(Me._projectModePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._evaluatedPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._menuButtonPanel.SuspendLayout()
        Me._projectInformationGroupBox.SuspendLayout()
        Me._unitGroup.SuspendLayout()
        Me._buildingGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainWindowMenuStrip
        '
        Me._mainWindowMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.filesMenuItem, Me.editsMenuItem, Me.viewsMenuItem, Me.toolsMenuItem, Me.helpsMenuItem})
        Me._mainWindowMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me._mainWindowMenuStrip.Name = "_mainWindowMenuStrip"
        Me._mainWindowMenuStrip.Size = New System.Drawing.Size(1012, 24)
        Me._mainWindowMenuStrip.TabIndex = 11
        Me._mainWindowMenuStrip.Text = "menuStrip1"
        '
        'filesMenuItem
        '
        Me.filesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newMenuItem, Me.browsNewMenuItem, Me.openMenuItem, Me.closeMenuItem, Me.fileSeparator1, Me.saveMenuItem, Me.saveAsMenuItem, Me.fileSeparator2, Me.printMenuItem, Me.accessHistryStartSeparator, Me.accessHistryEndSeparator, Me.exitMenuItem})
        Me.filesMenuItem.Name = "filesMenuItem"
        Me.filesMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.filesMenuItem.Text = "ファイル(&F)"
        '
        'newMenuItem
        '
        Me.newMenuItem.Name = "newMenuItem"
        Me.newMenuItem.ShortcutKeyDisplayString = ""
        Me.newMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.newMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.newMenuItem.Tag = ""
        Me.newMenuItem.Text = "新規作成(&N)"
        '
        'browsNewMenuItem
        '
        Me.browsNewMenuItem.Name = "browsNewMenuItem"
        Me.browsNewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.browsNewMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.browsNewMenuItem.Text = "既存の物件ファイルを参照して新規作成(&B)..."
        '
        'openMenuItem
        '
        Me.openMenuItem.Name = "openMenuItem"
        Me.openMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.openMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.openMenuItem.Tag = ""
        Me.openMenuItem.Text = "開く(&O)..."
        '
        'closeMenuItem
        '
        Me.closeMenuItem.Name = "closeMenuItem"
        Me.closeMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.closeMenuItem.Tag = ""
        Me.closeMenuItem.Text = "閉じる(&C)"
        '
        'fileSeparator1
        '
        Me.fileSeparator1.Name = "fileSeparator1"
        Me.fileSeparator1.Size = New System.Drawing.Size(325, 6)
        '
        'saveMenuItem
        '
        Me.saveMenuItem.Name = "saveMenuItem"
        Me.saveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.saveMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.saveMenuItem.Tag = ""
        Me.saveMenuItem.Text = "上書き保存(&S)"
        '
        'saveAsMenuItem
        '
        Me.saveAsMenuItem.Name = "saveAsMenuItem"
        Me.saveAsMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.saveAsMenuItem.Tag = ""
        Me.saveAsMenuItem.Text = "名前を付けて保存(&A)..."
        '
        'fileSeparator2
        '
        Me.fileSeparator2.Name = "fileSeparator2"
        Me.fileSeparator2.Size = New System.Drawing.Size(325, 6)
        '
        'printMenuItem
        '
        Me.printMenuItem.Name = "printMenuItem"
        Me.printMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.printMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.printMenuItem.Tag = ""
        Me.printMenuItem.Text = "印刷(&P)..."
        '
        'accessHistryStartSeparator
        '
        Me.accessHistryStartSeparator.Name = "accessHistryStartSeparator"
        Me.accessHistryStartSeparator.Size = New System.Drawing.Size(325, 6)
        '
        'accessHistryEndSeparator
        '
        Me.accessHistryEndSeparator.Name = "accessHistryEndSeparator"
        Me.accessHistryEndSeparator.Size = New System.Drawing.Size(325, 6)
        Me.accessHistryEndSeparator.Visible = False
        '
        'exitMenuItem
        '
        Me.exitMenuItem.Name = "exitMenuItem"
        Me.exitMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.exitMenuItem.Tag = ""
        Me.exitMenuItem.Text = "終了(&X)"
        '
        'editsMenuItem
        '
        Me.editsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cutMenuItem, Me.copyMenuItem, Me.pasteMenuItem, Me.editSeparator1, Me.insertRowPasteMenuItem, Me.insertRowMenuItem, Me.editSeparator2, Me.clearMenuItem, Me.deleteMenuItem, Me.editSeparator3, Me.editCellMenuItem, Me.editSeparator4, Me.selectAllMenuItem})
        Me.editsMenuItem.Name = "editsMenuItem"
        Me.editsMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.editsMenuItem.Text = "編集(&E)"
        '
        'cutMenuItem
        '
        Me.cutMenuItem.Name = "cutMenuItem"
        Me.cutMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cutMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.cutMenuItem.Text = "切り取り(&T)"
        '
        'copyMenuItem
        '
        Me.copyMenuItem.Name = "copyMenuItem"
        Me.copyMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.copyMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.copyMenuItem.Text = "コピー(&C)"
        '
        'pasteMenuItem
        '
        Me.pasteMenuItem.Name = "pasteMenuItem"
        Me.pasteMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.pasteMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.pasteMenuItem.Text = "貼り付け(&P)"
        '
        'editSeparator1
        '
        Me.editSeparator1.Name = "editSeparator1"
        Me.editSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'insertRowPasteMenuItem
        '
        Me.insertRowPasteMenuItem.Name = "insertRowPasteMenuItem"
        Me.insertRowPasteMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.insertRowPasteMenuItem.Text = "コピーした行を挿入(&R)"
        '
        'insertRowMenuItem
        '
        Me.insertRowMenuItem.Name = "insertRowMenuItem"
        Me.insertRowMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.insertRowMenuItem.Text = "行挿入(&I)"
        '
        'editSeparator2
        '
        Me.editSeparator2.Name = "editSeparator2"
        Me.editSeparator2.Size = New System.Drawing.Size(179, 6)
        '
        'clearMenuItem
        '
        Me.clearMenuItem.Name = "clearMenuItem"
        Me.clearMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.clearMenuItem.Text = "クリア(&A)"
        '
        'deleteMenuItem
        '
        Me.deleteMenuItem.Name = "deleteMenuItem"
        Me.deleteMenuItem.ShortcutKeyDisplayString = ""
        Me.deleteMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.deleteMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.deleteMenuItem.Text = "削除(&D)"
        '
        'editSeparator3
        '
        Me.editSeparator3.Name = "editSeparator3"
        Me.editSeparator3.Size = New System.Drawing.Size(179, 6)
        '
        'editCellMenuItem
        '
        Me.editCellMenuItem.Name = "editCellMenuItem"
        Me.editCellMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.editCellMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.editCellMenuItem.Text = "セルの編集(&E)"
        '
        'editSeparator4
        '
        Me.editSeparator4.Name = "editSeparator4"
        Me.editSeparator4.Size = New System.Drawing.Size(179, 6)
        '
        'selectAllMenuItem
        '
        Me.selectAllMenuItem.Name = "selectAllMenuItem"
        Me.selectAllMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selectAllMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.selectAllMenuItem.Text = "すべて選択(&S)"
        '
        'viewsMenuItem
        '
        Me.viewsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._groupMenuItem})
        Me.viewsMenuItem.Name = "viewsMenuItem"
        Me.viewsMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.viewsMenuItem.Text = "表示(&V)"
        Me.viewsMenuItem.Visible = False
        '
        '_groupMenuItem
        '
        Me._groupMenuItem.Checked = True
        Me._groupMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me._groupMenuItem.Image = My.Resources.Resources.Diagram_Grouping
        Me._groupMenuItem.Name = "_groupMenuItem"
        Me._groupMenuItem.Size = New System.Drawing.Size(192, 22)
        Me._groupMenuItem.Text = "グループ確認ウィンドウ(&G)"
        '
        'toolsMenuItem
        '
        Me.toolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._unitEvaluateItemSelectToolStripMenuItem, Me.ToolStripSeparator5, Me.optionMenuItem})
        Me.toolsMenuItem.Name = "toolsMenuItem"
        Me.toolsMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.toolsMenuItem.Text = "ツール(&T)"
        '
        '_unitEvaluateItemSelectToolStripMenuItem
        '
        Me._unitEvaluateItemSelectToolStripMenuItem.Name = "_unitEvaluateItemSelectToolStripMenuItem"
        Me._unitEvaluateItemSelectToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me._unitEvaluateItemSelectToolStripMenuItem.Text = "住戸ごとの性能表示項目選択..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(228, 6)
        '
        'optionMenuItem
        '
        Me.optionMenuItem.Name = "optionMenuItem"
        Me.optionMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.optionMenuItem.Text = "オプション(&O)..."
        '
        'helpsMenuItem
        '
        Me.helpsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.helpMenuItem, Me.helpSeparator1, Me.homePageMenuItem, Me.licenseSeparator, Me.licenseMenuItem, Me.helpSeparator3, Me._updateHistoryMenuItem, Me.aboutMenuItem})
        Me.helpsMenuItem.Name = "helpsMenuItem"
        Me.helpsMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.helpsMenuItem.Text = "ヘルプ(&H)"
        '
        'helpMenuItem
        '
        Me.helpMenuItem.Name = "helpMenuItem"
        Me.helpMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.helpMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.helpMenuItem.Text = "ヘルプ(&H)..."
        '
        'helpSeparator1
        '
        Me.helpSeparator1.Name = "helpSeparator1"
        Me.helpSeparator1.Size = New System.Drawing.Size(234, 6)
        '
        'homePageMenuItem
        '
        Me.homePageMenuItem.Name = "homePageMenuItem"
        Me.homePageMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.homePageMenuItem.Text = "ミドリソフト ホームページ(&W)"
        '
        'licenseSeparator
        '
        Me.licenseSeparator.Name = "licenseSeparator"
        Me.licenseSeparator.Size = New System.Drawing.Size(234, 6)
        Me.licenseSeparator.Visible = False
        '
        'licenseMenuItem
        '
        Me.licenseMenuItem.Name = "licenseMenuItem"
        Me.licenseMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.licenseMenuItem.Text = "ライセンスの設定と移動(&L)..."
        Me.licenseMenuItem.Visible = False
        '
        'helpSeparator3
        '
        Me.helpSeparator3.Name = "helpSeparator3"
        Me.helpSeparator3.Size = New System.Drawing.Size(234, 6)
        '
        '_updateHistoryMenuItem
        '
        Me._updateHistoryMenuItem.Name = "_updateHistoryMenuItem"
        Me._updateHistoryMenuItem.Size = New System.Drawing.Size(237, 22)
        Me._updateHistoryMenuItem.Text = "修正履歴(&U)..."
        '
        'aboutMenuItem
        '
        Me.aboutMenuItem.Name = "aboutMenuItem"
        Me.aboutMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.aboutMenuItem.Text = "バージョン情報(&A)..."
        '
        '_mainToolStrip
        '
        Me._mainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._mainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolButton, Me.openToolButton, Me.saveToolButton, Me.toolStripSeparator1, Me.printToolButton, Me.toolStripSeparator2, Me.cutToolButton, Me.copyToolButton, Me.pasteToolButton, Me.toolStripSeparator3, Me.insertRowToolButton, Me.toolStripSeparator4, Me.clearToolButton, Me.deleteToolButton, Me._evaluatedToolStripLabel})
        Me._mainToolStrip.Location = New System.Drawing.Point(0, 24)
        Me._mainToolStrip.Name = "_mainToolStrip"
        Me._mainToolStrip.Size = New System.Drawing.Size(1012, 25)
        Me._mainToolStrip.TabIndex = 13
        '
        'newToolButton
        '
        Me.newToolButton.CheckOnClick = True
        Me.newToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.newToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.newToolButton.Name = "newToolButton"
        Me.newToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.newToolButton.Size = New System.Drawing.Size(23, 22)
        Me.newToolButton.Tag = ""
        '
        'openToolButton
        '
        Me.openToolButton.CheckOnClick = True
        Me.openToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.openToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.openToolButton.Name = "openToolButton"
        Me.openToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.openToolButton.Size = New System.Drawing.Size(23, 22)
        Me.openToolButton.Tag = ""
        '
        'saveToolButton
        '
        Me.saveToolButton.CheckOnClick = True
        Me.saveToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.saveToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.saveToolButton.Name = "saveToolButton"
        Me.saveToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.saveToolButton.Size = New System.Drawing.Size(23, 22)
        Me.saveToolButton.Tag = ""
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Padding = New System.Windows.Forms.Padding(2)
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'printToolButton
        '
        Me.printToolButton.CheckOnClick = True
        Me.printToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.printToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.printToolButton.Name = "printToolButton"
        Me.printToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.printToolButton.Size = New System.Drawing.Size(23, 22)
        Me.printToolButton.Tag = ""
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Padding = New System.Windows.Forms.Padding(2)
        Me.toolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cutToolButton
        '
        Me.cutToolButton.CheckOnClick = True
        Me.cutToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cutToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cutToolButton.Name = "cutToolButton"
        Me.cutToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.cutToolButton.Size = New System.Drawing.Size(23, 22)
        Me.cutToolButton.Tag = ""
        '
        'copyToolButton
        '
        Me.copyToolButton.CheckOnClick = True
        Me.copyToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.copyToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.copyToolButton.Name = "copyToolButton"
        Me.copyToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.copyToolButton.Size = New System.Drawing.Size(23, 22)
        Me.copyToolButton.Tag = ""
        '
        'pasteToolButton
        '
        Me.pasteToolButton.CheckOnClick = True
        Me.pasteToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pasteToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pasteToolButton.Name = "pasteToolButton"
        Me.pasteToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.pasteToolButton.Size = New System.Drawing.Size(23, 22)
        Me.pasteToolButton.Tag = ""
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Padding = New System.Windows.Forms.Padding(2)
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'insertRowToolButton
        '
        Me.insertRowToolButton.CheckOnClick = True
        Me.insertRowToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.insertRowToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.insertRowToolButton.Name = "insertRowToolButton"
        Me.insertRowToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.insertRowToolButton.Size = New System.Drawing.Size(23, 22)
        Me.insertRowToolButton.Tag = ""
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'clearToolButton
        '
        Me.clearToolButton.CheckOnClick = True
        Me.clearToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.clearToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.clearToolButton.Name = "clearToolButton"
        Me.clearToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.clearToolButton.Size = New System.Drawing.Size(23, 22)
        Me.clearToolButton.Tag = ""
        '
        'deleteToolButton
        '
        Me.deleteToolButton.CheckOnClick = True
        Me.deleteToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.deleteToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.deleteToolButton.Name = "deleteToolButton"
        Me.deleteToolButton.Padding = New System.Windows.Forms.Padding(2)
        Me.deleteToolButton.Size = New System.Drawing.Size(23, 22)
        Me.deleteToolButton.Tag = ""
        '
        '_evaluatedToolStripLabel
        '
        Me._evaluatedToolStripLabel.ForeColor = System.Drawing.Color.Blue
        Me._evaluatedToolStripLabel.Name = "_evaluatedToolStripLabel"
        Me._evaluatedToolStripLabel.Padding = New System.Windows.Forms.Padding(2)
        Me._evaluatedToolStripLabel.Size = New System.Drawing.Size(387, 22)
        Me._evaluatedToolStripLabel.Text = "評価済みの物件ファイルです。申請書や設計内容を変更しても保存されません。"
        Me._evaluatedToolStripLabel.Visible = False
        '
        '_mainStatusStrip
        '
        Me._mainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mainStatusLabel, Me.mainStatusSheetCelcedLabel, Me._versionToolStripStatusLabel})
        Me._mainStatusStrip.Location = New System.Drawing.Point(0, 906)
        Me._mainStatusStrip.Name = "_mainStatusStrip"
        Me._mainStatusStrip.Size = New System.Drawing.Size(1012, 27)
        Me._mainStatusStrip.TabIndex = 15
        '
        'mainStatusLabel
        '
        Me.mainStatusLabel.AutoSize = False
        Me.mainStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.mainStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.mainStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.mainStatusLabel.Name = "mainStatusLabel"
        Me.mainStatusLabel.Size = New System.Drawing.Size(1209, 22)
        Me.mainStatusLabel.Spring = True
        Me.mainStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mainStatusSheetCelcedLabel
        '
        Me.mainStatusSheetCelcedLabel.BackColor = System.Drawing.SystemColors.Control
        Me.mainStatusSheetCelcedLabel.Name = "mainStatusSheetCelcedLabel"
        Me.mainStatusSheetCelcedLabel.Size = New System.Drawing.Size(0, 0)
        Me.mainStatusSheetCelcedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_versionToolStripStatusLabel
        '
        Me._versionToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._versionToolStripStatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._versionToolStripStatusLabel.Name = "_versionToolStripStatusLabel"
        Me._versionToolStripStatusLabel.Size = New System.Drawing.Size(4, 4)
        '
        '_mainContextMenuStrip
        '
        Me._mainContextMenuStrip.Name = "contextMenuStrip"
        Me._mainContextMenuStrip.Size = New System.Drawing.Size(61, 4)
        '
        '_clientAreaPane
        '
        Me._clientAreaPane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._clientAreaPane.Controls.Add(Me._menuContainer)
        Me._clientAreaPane.Dock = System.Windows.Forms.DockStyle.Fill
        Me._clientAreaPane.Location = New System.Drawing.Point(0, 49)
        Me._clientAreaPane.Name = "_clientAreaPane"
        Me._clientAreaPane.Size = New System.Drawing.Size(1012, 857)
        Me._clientAreaPane.TabIndex = 16
        '
        '_menuContainer
        '
        Me._menuContainer.Controls.Add(Me._informationPanePanel)
        Me._menuContainer.Controls.Add(Me._menuButtonPanel)
        Me._menuContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._menuContainer.Location = New System.Drawing.Point(0, 0)
        Me._menuContainer.Name = "_menuContainer"
        Me._menuContainer.Size = New System.Drawing.Size(1010, 855)
        Me._menuContainer.TabIndex = 61
        '
        '_informationPanePanel
        '
        Me._informationPanePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._informationPanePanel.Controls.Add(Me._constructionModePanel)
        Me._informationPanePanel.Controls.Add(Me._requestTimeSelectPanel)
        Me._informationPanePanel.Controls.Add(Me._functionPanel)
        Me._informationPanePanel.Controls.Add(Me._projectStateLabel)
        Me._informationPanePanel.Controls.Add(Me._modifyCountLabel)
        Me._informationPanePanel.Controls.Add(Me._designModePanel)
        Me._informationPanePanel.Controls.Add(Me._projectModePictureBox)
        Me._informationPanePanel.Controls.Add(Me._evaluatedPictureBox)
        Me._informationPanePanel.Location = New System.Drawing.Point(0, 0)
        Me._informationPanePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._informationPanePanel.Name = "_informationPanePanel"
        Me._informationPanePanel.Size = New System.Drawing.Size(132, 859)
        Me._informationPanePanel.TabIndex = 56
        '
        '_constructionModePanel
        '
        Me._constructionModePanel.Controls.Add(Me._modifyListButton)
        Me._constructionModePanel.Controls.Add(Me._exportConstructionDocumentButton2)
        Me._constructionModePanel.Controls.Add(Me._startModifyButton)
        Me._constructionModePanel.Controls.Add(Me._startModifyConstructionButton)
        Me._constructionModePanel.Location = New System.Drawing.Point(5, 263)
        Me._constructionModePanel.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._constructionModePanel.Name = "_constructionModePanel"
        Me._constructionModePanel.Size = New System.Drawing.Size(122, 228)
        Me._constructionModePanel.TabIndex = 58
        Me._constructionModePanel.Visible = False
        '
        '_modifyListButton
        '
        Me._modifyListButton.Location = New System.Drawing.Point(9, 8)
        Me._modifyListButton.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._modifyListButton.Name = "_modifyListButton"
        Me._modifyListButton.Size = New System.Drawing.Size(104, 46)
        Me._modifyListButton.TabIndex = 54
        Me._modifyListButton.Text = "設計評価からの変更内容一覧..."
        Me._modifyListButton.UseVisualStyleBackColor = True
        '
        '_exportConstructionDocumentButton2
        '
        Me._exportConstructionDocumentButton2.Location = New System.Drawing.Point(10, 170)
        Me._exportConstructionDocumentButton2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._exportConstructionDocumentButton2.Name = "_exportConstructionDocumentButton2"
        Me._exportConstructionDocumentButton2.Size = New System.Drawing.Size(104, 46)
        Me._exportConstructionDocumentButton2.TabIndex = 54
        Me._exportConstructionDocumentButton2.Text = "建設申請書類のExcel出力..."
        Me._exportConstructionDocumentButton2.UseVisualStyleBackColor = True
        Me._exportConstructionDocumentButton2.Visible = False
        '
        '_startModifyButton
        '
        Me._startModifyButton.Location = New System.Drawing.Point(9, 62)
        Me._startModifyButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._startModifyButton.Name = "_startModifyButton"
        Me._startModifyButton.Size = New System.Drawing.Size(104, 46)
        Me._startModifyButton.TabIndex = 54
        Me._startModifyButton.Text = "評価書データの作成処理..."
        Me._startModifyButton.UseVisualStyleBackColor = True
        '
        '_startModifyConstructionButton
        '
        Me._startModifyConstructionButton.Location = New System.Drawing.Point(9, 116)
        Me._startModifyConstructionButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._startModifyConstructionButton.Name = "_startModifyConstructionButton"
        Me._startModifyConstructionButton.Size = New System.Drawing.Size(104, 46)
        Me._startModifyConstructionButton.TabIndex = 54
        Me._startModifyConstructionButton.Text = "→変更建設申請処理を開始する..."
        Me._startModifyConstructionButton.UseVisualStyleBackColor = True
        Me._startModifyConstructionButton.Visible = False
        '
        '_requestTimeSelectPanel
        '
        Me._requestTimeSelectPanel.Controls.Add(Me._select20230401AfterButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._select20221001AfterButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._selectDateExplainButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._explainApplyLongTermLabel)
        Me._requestTimeSelectPanel.Controls.Add(Me._requestTimeSelectLabel)
        Me._requestTimeSelectPanel.Controls.Add(Me._changeRequestTimeButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._select20220401AfterButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._selectRequestTimeLabel)
        Me._requestTimeSelectPanel.Controls.Add(Me._select20220220AfterButton)
        Me._requestTimeSelectPanel.Controls.Add(Me._select20220219BeforeButton)
        Me._requestTimeSelectPanel.Location = New System.Drawing.Point(3, 755)
        Me._requestTimeSelectPanel.Name = "_requestTimeSelectPanel"
        Me._requestTimeSelectPanel.Size = New System.Drawing.Size(124, 400)
        Me._requestTimeSelectPanel.TabIndex = 57
        '
        '_select20221001AfterButton
        '
        Me._select20221001AfterButton.BackColor = System.Drawing.Color.DarkViolet
        Me._select20221001AfterButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._select20221001AfterButton.ForeColor = System.Drawing.Color.White
        Me._select20221001AfterButton.Location = New System.Drawing.Point(3, 171)
        Me._select20221001AfterButton.Name = "_select20221001AfterButton"
        Me._select20221001AfterButton.Size = New System.Drawing.Size(120, 48)
        Me._select20221001AfterButton.TabIndex = 62
        Me._select20221001AfterButton.Text = "2022年10月1日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　降"
        Me._select20221001AfterButton.UseVisualStyleBackColor = False
        '
        '_selectDateExplainButton
        '
        Me._selectDateExplainButton.BackColor = System.Drawing.Color.Transparent
        Me._selectDateExplainButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._selectDateExplainButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._selectDateExplainButton.Image = CType(resources.GetObject("_selectDateExplainButton.Image"), System.Drawing.Image)
        Me._selectDateExplainButton.Location = New System.Drawing.Point(31, 270)
        Me._selectDateExplainButton.Name = "_selectDateExplainButton"
        Me._selectDateExplainButton.Size = New System.Drawing.Size(66, 60)
        Me._selectDateExplainButton.TabIndex = 60
        Me._selectDateExplainButton.Text = "？"
        Me._selectDateExplainButton.UseVisualStyleBackColor = False
        '
        '_explainApplyLongTermLabel
        '
        Me._explainApplyLongTermLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._explainApplyLongTermLabel.ForeColor = System.Drawing.Color.Red
        Me._explainApplyLongTermLabel.Location = New System.Drawing.Point(0, 335)
        Me._explainApplyLongTermLabel.Name = "_explainApplyLongTermLabel"
        Me._explainApplyLongTermLabel.Size = New System.Drawing.Size(124, 62)
        Me._explainApplyLongTermLabel.TabIndex = 57
        Me._explainApplyLongTermLabel.Text = "※当ツールは長期確認" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 申請(長期単独の申請)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " に対応しておりません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 別途ERIホームページの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 帳票をご活用ください"
        '
        '_requestTimeSelectLabel
        '
        Me._requestTimeSelectLabel.AutoSize = True
        Me._requestTimeSelectLabel.Location = New System.Drawing.Point(6, 5)
        Me._requestTimeSelectLabel.Name = "_requestTimeSelectLabel"
        Me._requestTimeSelectLabel.Size = New System.Drawing.Size(111, 12)
        Me._requestTimeSelectLabel.TabIndex = 7
        Me._requestTimeSelectLabel.Text = "申請予定時期の選択"
        Me._requestTimeSelectLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_changeRequestTimeButton
        '
        Me._changeRequestTimeButton.BackColor = System.Drawing.Color.SlateGray
        Me._changeRequestTimeButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._changeRequestTimeButton.ForeColor = System.Drawing.Color.White
        Me._changeRequestTimeButton.Location = New System.Drawing.Point(2, 74)
        Me._changeRequestTimeButton.Name = "_changeRequestTimeButton"
        Me._changeRequestTimeButton.Size = New System.Drawing.Size(120, 48)
        Me._changeRequestTimeButton.TabIndex = 4
        Me._changeRequestTimeButton.Text = "申請時期" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の変更"
        Me._changeRequestTimeButton.UseVisualStyleBackColor = False
        Me._changeRequestTimeButton.Visible = False
        '
        '_select20220401AfterButton
        '
        Me._select20220401AfterButton.BackColor = System.Drawing.Color.Firebrick
        Me._select20220401AfterButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._select20220401AfterButton.ForeColor = System.Drawing.Color.White
        Me._select20220401AfterButton.Location = New System.Drawing.Point(2, 123)
        Me._select20220401AfterButton.Name = "_select20220401AfterButton"
        Me._select20220401AfterButton.Size = New System.Drawing.Size(120, 48)
        Me._select20220401AfterButton.TabIndex = 3
        Me._select20220401AfterButton.Text = "2022年4月1日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　降"
        Me._select20220401AfterButton.UseVisualStyleBackColor = False
        '
        '_selectRequestTimeLabel
        '
        Me._selectRequestTimeLabel.BackColor = System.Drawing.Color.ForestGreen
        Me._selectRequestTimeLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._selectRequestTimeLabel.ForeColor = System.Drawing.Color.White
        Me._selectRequestTimeLabel.Location = New System.Drawing.Point(3, 21)
        Me._selectRequestTimeLabel.Name = "_selectRequestTimeLabel"
        Me._selectRequestTimeLabel.Size = New System.Drawing.Size(118, 48)
        Me._selectRequestTimeLabel.TabIndex = 2
        Me._selectRequestTimeLabel.Text = "2022年2月20日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　前"
        Me._selectRequestTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._selectRequestTimeLabel.Visible = False
        '
        '_select20220220AfterButton
        '
        Me._select20220220AfterButton.BackColor = System.Drawing.Color.OliveDrab
        Me._select20220220AfterButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._select20220220AfterButton.ForeColor = System.Drawing.Color.White
        Me._select20220220AfterButton.Location = New System.Drawing.Point(2, 72)
        Me._select20220220AfterButton.Name = "_select20220220AfterButton"
        Me._select20220220AfterButton.Size = New System.Drawing.Size(120, 48)
        Me._select20220220AfterButton.TabIndex = 1
        Me._select20220220AfterButton.Text = "2022年2月20日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　降"
        Me._select20220220AfterButton.UseVisualStyleBackColor = False
        '
        '_select20220219BeforeButton
        '
        Me._select20220219BeforeButton.BackColor = System.Drawing.Color.LightSeaGreen
        Me._select20220219BeforeButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._select20220219BeforeButton.ForeColor = System.Drawing.Color.White
        Me._select20220219BeforeButton.Location = New System.Drawing.Point(2, 21)
        Me._select20220219BeforeButton.Name = "_select20220219BeforeButton"
        Me._select20220219BeforeButton.Size = New System.Drawing.Size(120, 48)
        Me._select20220219BeforeButton.TabIndex = 0
        Me._select20220219BeforeButton.Text = "2022年2月19日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　前"
        Me._select20220219BeforeButton.UseVisualStyleBackColor = False
        '
        '_functionPanel
        '
        Me._functionPanel.Controls.Add(Me._importDesignDocumentButton)
        Me._functionPanel.Controls.Add(Me._designModeControlPanel)
        Me._functionPanel.Controls.Add(Me._outputXMLButton)
        Me._functionPanel.Location = New System.Drawing.Point(11, 497)
        Me._functionPanel.Name = "_functionPanel"
        Me._functionPanel.Size = New System.Drawing.Size(110, 252)
        Me._functionPanel.TabIndex = 56
        '
        '_importDesignDocumentButton
        '
        Me._importDesignDocumentButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._importDesignDocumentButton.Location = New System.Drawing.Point(4, 203)
        Me._importDesignDocumentButton.Name = "_importDesignDocumentButton"
        Me._importDesignDocumentButton.Size = New System.Drawing.Size(102, 46)
        Me._importDesignDocumentButton.TabIndex = 54
        Me._importDesignDocumentButton.Text = "設計評価データの取り込み..."
        Me._importDesignDocumentButton.UseVisualStyleBackColor = True
        Me._importDesignDocumentButton.Visible = False
        '
        '_designModeControlPanel
        '
        Me._designModeControlPanel.BackColor = System.Drawing.Color.Transparent
        Me._designModeControlPanel.Controls.Add(Me._isueReceptNumberButton)
        Me._designModeControlPanel.Controls.Add(Me._revisionHistoryButton)
        Me._designModeControlPanel.Controls.Add(Me._betweenCheckButton)
        Me._designModeControlPanel.Controls.Add(Me._evaluatedButton)
        Me._designModeControlPanel.Controls.Add(Me._checkCompletedButton)
        Me._designModeControlPanel.Location = New System.Drawing.Point(0, 0)
        Me._designModeControlPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._designModeControlPanel.Name = "_designModeControlPanel"
        Me._designModeControlPanel.Size = New System.Drawing.Size(110, 146)
        Me._designModeControlPanel.TabIndex = 50
        '
        '_isueReceptNumberButton
        '
        Me._isueReceptNumberButton.Location = New System.Drawing.Point(4, 6)
        Me._isueReceptNumberButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._isueReceptNumberButton.Name = "_isueReceptNumberButton"
        Me._isueReceptNumberButton.Size = New System.Drawing.Size(102, 23)
        Me._isueReceptNumberButton.TabIndex = 47
        Me._isueReceptNumberButton.Text = "受付番号入力..."
        Me._isueReceptNumberButton.UseVisualStyleBackColor = True
        '
        '_revisionHistoryButton
        '
        Me._revisionHistoryButton.Location = New System.Drawing.Point(4, 118)
        Me._revisionHistoryButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._revisionHistoryButton.Name = "_revisionHistoryButton"
        Me._revisionHistoryButton.Size = New System.Drawing.Size(102, 23)
        Me._revisionHistoryButton.TabIndex = 49
        Me._revisionHistoryButton.Text = "修正履歴..."
        Me._revisionHistoryButton.UseVisualStyleBackColor = True
        '
        '_betweenCheckButton
        '
        Me._betweenCheckButton.Location = New System.Drawing.Point(4, 62)
        Me._betweenCheckButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._betweenCheckButton.Name = "_betweenCheckButton"
        Me._betweenCheckButton.Size = New System.Drawing.Size(102, 23)
        Me._betweenCheckButton.TabIndex = 48
        Me._betweenCheckButton.Text = "中間チェック完了..."
        Me._betweenCheckButton.UseVisualStyleBackColor = True
        '
        '_evaluatedButton
        '
        Me._evaluatedButton.Location = New System.Drawing.Point(4, 90)
        Me._evaluatedButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._evaluatedButton.Name = "_evaluatedButton"
        Me._evaluatedButton.Size = New System.Drawing.Size(102, 23)
        Me._evaluatedButton.TabIndex = 48
        Me._evaluatedButton.Text = "評価済み..."
        Me._evaluatedButton.UseVisualStyleBackColor = True
        '
        '_checkCompletedButton
        '
        Me._checkCompletedButton.Location = New System.Drawing.Point(4, 34)
        Me._checkCompletedButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._checkCompletedButton.Name = "_checkCompletedButton"
        Me._checkCompletedButton.Size = New System.Drawing.Size(102, 23)
        Me._checkCompletedButton.TabIndex = 48
        Me._checkCompletedButton.Text = "チェック完了..."
        Me._checkCompletedButton.UseVisualStyleBackColor = True
        '
        '_outputXMLButton
        '
        Me._outputXMLButton.Location = New System.Drawing.Point(4, 146)
        Me._outputXMLButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._outputXMLButton.Name = "_outputXMLButton"
        Me._outputXMLButton.Size = New System.Drawing.Size(102, 23)
        Me._outputXMLButton.TabIndex = 49
        Me._outputXMLButton.Text = "申請ファイル作成..."
        Me._outputXMLButton.UseVisualStyleBackColor = True
        '
        '_projectStateLabel
        '
        Me._projectStateLabel.BackColor = System.Drawing.Color.Transparent
        Me._projectStateLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._projectStateLabel.Location = New System.Drawing.Point(24, 64)
        Me._projectStateLabel.Name = "_projectStateLabel"
        Me._projectStateLabel.Size = New System.Drawing.Size(75, 17)
        Me._projectStateLabel.TabIndex = 60
        Me._projectStateLabel.Text = "チェック1"
        Me._projectStateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_modifyCountLabel
        '
        Me._modifyCountLabel.AutoSize = True
        Me._modifyCountLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._modifyCountLabel.ForeColor = System.Drawing.Color.Blue
        Me._modifyCountLabel.Location = New System.Drawing.Point(33, 39)
        Me._modifyCountLabel.Name = "_modifyCountLabel"
        Me._modifyCountLabel.Size = New System.Drawing.Size(67, 12)
        Me._modifyCountLabel.TabIndex = 59
        Me._modifyCountLabel.Text = "変更 * 回目"
        Me._modifyCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_designModePanel
        '
        Me._designModePanel.Controls.Add(Me._modifyDesignButton)
        Me._designModePanel.Controls.Add(Me._exportConstructionDocumentButton)
        Me._designModePanel.Controls.Add(Me._startConstructionButton)
        Me._designModePanel.Location = New System.Drawing.Point(5, 95)
        Me._designModePanel.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._designModePanel.Name = "_designModePanel"
        Me._designModePanel.Size = New System.Drawing.Size(122, 177)
        Me._designModePanel.TabIndex = 57
        '
        '_modifyDesignButton
        '
        Me._modifyDesignButton.Location = New System.Drawing.Point(8, 8)
        Me._modifyDesignButton.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._modifyDesignButton.Name = "_modifyDesignButton"
        Me._modifyDesignButton.Size = New System.Drawing.Size(104, 46)
        Me._modifyDesignButton.TabIndex = 54
        Me._modifyDesignButton.Text = "→変更設計申請を行う..."
        Me._modifyDesignButton.UseVisualStyleBackColor = True
        Me._modifyDesignButton.Visible = False
        '
        '_exportConstructionDocumentButton
        '
        Me._exportConstructionDocumentButton.Location = New System.Drawing.Point(8, 62)
        Me._exportConstructionDocumentButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._exportConstructionDocumentButton.Name = "_exportConstructionDocumentButton"
        Me._exportConstructionDocumentButton.Size = New System.Drawing.Size(104, 46)
        Me._exportConstructionDocumentButton.TabIndex = 54
        Me._exportConstructionDocumentButton.Text = "建設申請書類のExcel出力..."
        Me._exportConstructionDocumentButton.UseVisualStyleBackColor = True
        Me._exportConstructionDocumentButton.Visible = False
        '
        '_startConstructionButton
        '
        Me._startConstructionButton.Location = New System.Drawing.Point(8, 116)
        Me._startConstructionButton.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._startConstructionButton.Name = "_startConstructionButton"
        Me._startConstructionButton.Size = New System.Drawing.Size(104, 46)
        Me._startConstructionButton.TabIndex = 54
        Me._startConstructionButton.Text = "→建設申請処理を開始する..."
        Me._startConstructionButton.UseVisualStyleBackColor = True
        Me._startConstructionButton.Visible = False
        '
        '_projectModePictureBox
        '
        Me._projectModePictureBox.Image = My.Resources.Resources.動作モード_新規
        Me._projectModePictureBox.Location = New System.Drawing.Point(3, 3)
        Me._projectModePictureBox.Name = "_projectModePictureBox"
        Me._projectModePictureBox.Size = New System.Drawing.Size(124, 30)
        Me._projectModePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._projectModePictureBox.TabIndex = 55
        Me._projectModePictureBox.TabStop = False
        '
        '_evaluatedPictureBox
        '
        Me._evaluatedPictureBox.Location = New System.Drawing.Point(14, 57)
        Me._evaluatedPictureBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._evaluatedPictureBox.Name = "_evaluatedPictureBox"
        Me._evaluatedPictureBox.Size = New System.Drawing.Size(104, 32)
        Me._evaluatedPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._evaluatedPictureBox.TabIndex = 55
        Me._evaluatedPictureBox.TabStop = False
        Me._evaluatedPictureBox.Visible = False
        '
        '_menuButtonPanel
        '
        Me._menuButtonPanel.Controls.Add(Me._longTermDummyLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuLongTermLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuLongTermButton)
        Me._menuButtonPanel.Controls.Add(Me._menuLiquefactionLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuEvaluationItemSelectLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuEvaluationItemSelectButton)
        Me._menuButtonPanel.Controls.Add(Me._modifyDisplayItemButton)
        Me._menuButtonPanel.Controls.Add(Me._menuLiquefactionButton)
        Me._menuButtonPanel.Controls.Add(Me._menuApplicationButton)
        Me._menuButtonPanel.Controls.Add(Me._projectInformationGroupBox)
        Me._menuButtonPanel.Controls.Add(Me._menuDiagramButton)
        Me._menuButtonPanel.Controls.Add(Me._unitGroup)
        Me._menuButtonPanel.Controls.Add(Me._menuConfirmResultButton)
        Me._menuButtonPanel.Controls.Add(Me._buildingGroup)
        Me._menuButtonPanel.Controls.Add(Me._modifyDisplayItemLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuApplicationLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuConfirmResultLabel)
        Me._menuButtonPanel.Controls.Add(Me._menuDiagramLabel)
        Me._menuButtonPanel.Location = New System.Drawing.Point(135, 11)
        Me._menuButtonPanel.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me._menuButtonPanel.Name = "_menuButtonPanel"
        Me._menuButtonPanel.Size = New System.Drawing.Size(866, 503)
        Me._menuButtonPanel.TabIndex = 52
        '
        '_longTermDummyLabel
        '
        Me._longTermDummyLabel.BackColor = System.Drawing.Color.Transparent
        Me._longTermDummyLabel.Location = New System.Drawing.Point(653, 97)
        Me._longTermDummyLabel.Name = "_longTermDummyLabel"
        Me._longTermDummyLabel.Size = New System.Drawing.Size(89, 23)
        Me._longTermDummyLabel.TabIndex = 54
        Me._longTermDummyLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuLongTermLabel
        '
        Me._menuLongTermLabel.AutoSize = True
        Me._menuLongTermLabel.Location = New System.Drawing.Point(653, 85)
        Me._menuLongTermLabel.Name = "_menuLongTermLabel"
        Me._menuLongTermLabel.Size = New System.Drawing.Size(89, 12)
        Me._menuLongTermLabel.TabIndex = 14
        Me._menuLongTermLabel.Text = "長期使用構造等"
        Me._menuLongTermLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuLongTermButton
        '
        Me._menuLongTermButton.BackColor = System.Drawing.Color.Transparent
        Me._menuLongTermButton.Image = My.Resources.Resources.長期_42x36
        Me._menuLongTermButton.Location = New System.Drawing.Point(668, 28)
        Me._menuLongTermButton.Margin = New System.Windows.Forms.Padding(36, 3, 3, 3)
        Me._menuLongTermButton.Name = "_menuLongTermButton"
        Me._menuLongTermButton.Size = New System.Drawing.Size(54, 54)
        Me._menuLongTermButton.TabIndex = 2
        Me._menuLongTermButton.UseVisualStyleBackColor = False
        '
        '_menuLiquefactionLabel
        '
        Me._menuLiquefactionLabel.AutoSize = True
        Me._menuLiquefactionLabel.Location = New System.Drawing.Point(753, 85)
        Me._menuLiquefactionLabel.Name = "_menuLiquefactionLabel"
        Me._menuLiquefactionLabel.Size = New System.Drawing.Size(89, 24)
        Me._menuLiquefactionLabel.TabIndex = 14
        Me._menuLiquefactionLabel.Text = "地盤の液状化" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "情報提供申出書"
        Me._menuLiquefactionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuEvaluationItemSelectLabel
        '
        Me._menuEvaluationItemSelectLabel.AutoSize = True
        Me._menuEvaluationItemSelectLabel.Location = New System.Drawing.Point(534, 354)
        Me._menuEvaluationItemSelectLabel.Name = "_menuEvaluationItemSelectLabel"
        Me._menuEvaluationItemSelectLabel.Size = New System.Drawing.Size(101, 24)
        Me._menuEvaluationItemSelectLabel.TabIndex = 53
        Me._menuEvaluationItemSelectLabel.Text = "住戸ごとの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "性能表示項目選択"
        Me._menuEvaluationItemSelectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_menuEvaluationItemSelectButton
        '
        Me._menuEvaluationItemSelectButton.BackColor = System.Drawing.Color.Transparent
        Me._menuEvaluationItemSelectButton.Image = My.Resources.Resources.住戸評価項目選択_42x42
        Me._menuEvaluationItemSelectButton.Location = New System.Drawing.Point(470, 345)
        Me._menuEvaluationItemSelectButton.Name = "_menuEvaluationItemSelectButton"
        Me._menuEvaluationItemSelectButton.Size = New System.Drawing.Size(54, 54)
        Me._menuEvaluationItemSelectButton.TabIndex = 52
        Me._menuEvaluationItemSelectButton.UseVisualStyleBackColor = False
        '
        '_modifyDisplayItemButton
        '
        Me._modifyDisplayItemButton.BackColor = System.Drawing.Color.Transparent
        Me._modifyDisplayItemButton.Image = My.Resources.Resources.変更設計_42x42
        Me._modifyDisplayItemButton.Location = New System.Drawing.Point(36, 246)
        Me._modifyDisplayItemButton.Name = "_modifyDisplayItemButton"
        Me._modifyDisplayItemButton.Size = New System.Drawing.Size(54, 54)
        Me._modifyDisplayItemButton.TabIndex = 2
        Me._modifyDisplayItemButton.UseVisualStyleBackColor = False
        '
        '_menuLiquefactionButton
        '
        Me._menuLiquefactionButton.BackColor = System.Drawing.Color.Transparent
        Me._menuLiquefactionButton.Image = My.Resources.Resources.申請書_42x42
        Me._menuLiquefactionButton.Location = New System.Drawing.Point(768, 28)
        Me._menuLiquefactionButton.Margin = New System.Windows.Forms.Padding(36, 3, 3, 3)
        Me._menuLiquefactionButton.Name = "_menuLiquefactionButton"
        Me._menuLiquefactionButton.Size = New System.Drawing.Size(54, 54)
        Me._menuLiquefactionButton.TabIndex = 2
        Me._menuLiquefactionButton.UseVisualStyleBackColor = False
        '
        '_menuApplicationButton
        '
        Me._menuApplicationButton.BackColor = System.Drawing.Color.Transparent
        Me._menuApplicationButton.Image = My.Resources.Resources.申請書_42x42
        Me._menuApplicationButton.Location = New System.Drawing.Point(36, 28)
        Me._menuApplicationButton.Margin = New System.Windows.Forms.Padding(36, 3, 3, 3)
        Me._menuApplicationButton.Name = "_menuApplicationButton"
        Me._menuApplicationButton.Size = New System.Drawing.Size(54, 54)
        Me._menuApplicationButton.TabIndex = 2
        Me._menuApplicationButton.UseVisualStyleBackColor = False
        '
        '_projectInformationGroupBox
        '
        Me._projectInformationGroupBox.Controls.Add(Me._outputXMLPublicButton)
        Me._projectInformationGroupBox.Controls.Add(Me._printCompareIDLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._receiptDateLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._receiptDateTitleLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._lastUpdateDateLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._projectNameLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._receiptNumberLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._collationIDTitleLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._receiptNumberTitleLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._lastUpdateDateTitleLabel)
        Me._projectInformationGroupBox.Controls.Add(Me._projectNameTitleLabel)
        Me._projectInformationGroupBox.Location = New System.Drawing.Point(10, 349)
        Me._projectInformationGroupBox.Margin = New System.Windows.Forms.Padding(10, 10, 3, 3)
        Me._projectInformationGroupBox.Name = "_projectInformationGroupBox"
        Me._projectInformationGroupBox.Size = New System.Drawing.Size(447, 148)
        Me._projectInformationGroupBox.TabIndex = 36
        Me._projectInformationGroupBox.TabStop = False
        Me._projectInformationGroupBox.Text = "物件情報"
        '
        '_outputXMLPublicButton
        '
        Me._outputXMLPublicButton.Location = New System.Drawing.Point(224, 90)
        Me._outputXMLPublicButton.Margin = New System.Windows.Forms.Padding(3, 0, 5, 5)
        Me._outputXMLPublicButton.Name = "_outputXMLPublicButton"
        Me._outputXMLPublicButton.Size = New System.Drawing.Size(215, 23)
        Me._outputXMLPublicButton.TabIndex = 50
        Me._outputXMLPublicButton.Text = "確認申請書作成ツール取込データ作成..."
        Me._outputXMLPublicButton.UseVisualStyleBackColor = True
        '
        '_printCompareIDLabel
        '
        Me._printCompareIDLabel.AutoSize = True
        Me._printCompareIDLabel.Location = New System.Drawing.Point(115, 121)
        Me._printCompareIDLabel.Name = "_printCompareIDLabel"
        Me._printCompareIDLabel.Size = New System.Drawing.Size(155, 12)
        Me._printCompareIDLabel.TabIndex = 46
        Me._printCompareIDLabel.Text = "00000000-0000-000000-0000"
        '
        '_receiptDateLabel
        '
        Me._receiptDateLabel.AutoSize = True
        Me._receiptDateLabel.Location = New System.Drawing.Point(115, 70)
        Me._receiptDateLabel.Name = "_receiptDateLabel"
        Me._receiptDateLabel.Size = New System.Drawing.Size(89, 12)
        Me._receiptDateLabel.TabIndex = 42
        Me._receiptDateLabel.Text = "2011年99月99日"
        '
        '_receiptDateTitleLabel
        '
        Me._receiptDateTitleLabel.AutoSize = True
        Me._receiptDateTitleLabel.Location = New System.Drawing.Point(11, 70)
        Me._receiptDateTitleLabel.Name = "_receiptDateTitleLabel"
        Me._receiptDateTitleLabel.Size = New System.Drawing.Size(47, 12)
        Me._receiptDateTitleLabel.TabIndex = 41
        Me._receiptDateTitleLabel.Text = "受付日 :"
        '
        '_lastUpdateDateLabel
        '
        Me._lastUpdateDateLabel.AutoSize = True
        Me._lastUpdateDateLabel.Location = New System.Drawing.Point(115, 97)
        Me._lastUpdateDateLabel.Name = "_lastUpdateDateLabel"
        Me._lastUpdateDateLabel.Size = New System.Drawing.Size(89, 12)
        Me._lastUpdateDateLabel.TabIndex = 44
        Me._lastUpdateDateLabel.Text = "2011年99月99日"
        '
        '_projectNameLabel
        '
        Me._projectNameLabel.Location = New System.Drawing.Point(88, 20)
        Me._projectNameLabel.Name = "_projectNameLabel"
        Me._projectNameLabel.Size = New System.Drawing.Size(325, 24)
        Me._projectNameLabel.TabIndex = 40
        Me._projectNameLabel.Text = "-"
        '
        '_receiptNumberLabel
        '
        Me._receiptNumberLabel.AutoSize = True
        Me._receiptNumberLabel.Location = New System.Drawing.Point(117, 46)
        Me._receiptNumberLabel.Name = "_receiptNumberLabel"
        Me._receiptNumberLabel.Size = New System.Drawing.Size(53, 12)
        Me._receiptNumberLabel.TabIndex = 40
        Me._receiptNumberLabel.Text = "00000000"
        '
        '_collationIDTitleLabel
        '
        Me._collationIDTitleLabel.AutoSize = True
        Me._collationIDTitleLabel.Location = New System.Drawing.Point(11, 121)
        Me._collationIDTitleLabel.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._collationIDTitleLabel.Name = "_collationIDTitleLabel"
        Me._collationIDTitleLabel.Size = New System.Drawing.Size(90, 12)
        Me._collationIDTitleLabel.TabIndex = 45
        Me._collationIDTitleLabel.Text = "最終データコード :"
        '
        '_receiptNumberTitleLabel
        '
        Me._receiptNumberTitleLabel.AutoSize = True
        Me._receiptNumberTitleLabel.Location = New System.Drawing.Point(11, 46)
        Me._receiptNumberTitleLabel.Name = "_receiptNumberTitleLabel"
        Me._receiptNumberTitleLabel.Size = New System.Drawing.Size(59, 12)
        Me._receiptNumberTitleLabel.TabIndex = 39
        Me._receiptNumberTitleLabel.Text = "受付番号 :"
        '
        '_lastUpdateDateTitleLabel
        '
        Me._lastUpdateDateTitleLabel.AutoSize = True
        Me._lastUpdateDateTitleLabel.Location = New System.Drawing.Point(11, 97)
        Me._lastUpdateDateTitleLabel.Name = "_lastUpdateDateTitleLabel"
        Me._lastUpdateDateTitleLabel.Size = New System.Drawing.Size(78, 12)
        Me._lastUpdateDateTitleLabel.TabIndex = 43
        Me._lastUpdateDateTitleLabel.Text = "チェック完了日 :"
        '
        '_projectNameTitleLabel
        '
        Me._projectNameTitleLabel.AutoSize = True
        Me._projectNameTitleLabel.Location = New System.Drawing.Point(11, 20)
        Me._projectNameTitleLabel.Name = "_projectNameTitleLabel"
        Me._projectNameTitleLabel.Size = New System.Drawing.Size(71, 12)
        Me._projectNameTitleLabel.TabIndex = 37
        Me._projectNameTitleLabel.Text = "建築物名称 :"
        '
        '_menuDiagramButton
        '
        Me._menuDiagramButton.Image = My.Resources.Resources.構成図_42x42
        Me._menuDiagramButton.Location = New System.Drawing.Point(36, 137)
        Me._menuDiagramButton.Name = "_menuDiagramButton"
        Me._menuDiagramButton.Size = New System.Drawing.Size(54, 54)
        Me._menuDiagramButton.TabIndex = 3
        Me._menuDiagramButton.UseVisualStyleBackColor = True
        '
        '_unitGroup
        '
        Me._unitGroup.Controls.Add(Me._menuUnitSoundLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitSecurityLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitOldPersonCommonLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitOldPersonExclusiveLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitLightLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitAirLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitThermalLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitRenewalLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitMaintenanceLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitFireLabel)
        Me._unitGroup.Controls.Add(Me._menuUnitSoundButton)
        Me._unitGroup.Controls.Add(Me._menuUnitSecurityButton)
        Me._unitGroup.Controls.Add(Me._menuUnitOldPersonCommonButton)
        Me._unitGroup.Controls.Add(Me._menuUnitOldPersonExclusiveButton)
        Me._unitGroup.Controls.Add(Me._menuUnitLightButton)
        Me._unitGroup.Controls.Add(Me._menuUnitAirButton)
        Me._unitGroup.Controls.Add(Me._menuUnitThermalButton)
        Me._unitGroup.Controls.Add(Me._menuUnitRenewalButton)
        Me._unitGroup.Controls.Add(Me._menuUnitMaintenanceButton)
        Me._unitGroup.Controls.Add(Me._menuUnitFireButton)
        Me._unitGroup.Location = New System.Drawing.Point(129, 135)
        Me._unitGroup.Name = "_unitGroup"
        Me._unitGroup.Size = New System.Drawing.Size(505, 204)
        Me._unitGroup.TabIndex = 15
        Me._unitGroup.TabStop = False
        Me._unitGroup.Text = "設計内容説明書（住戸）"
        '
        '_menuUnitSoundLabel
        '
        Me._menuUnitSoundLabel.AutoSize = True
        Me._menuUnitSoundLabel.Location = New System.Drawing.Point(136, 168)
        Me._menuUnitSoundLabel.Name = "_menuUnitSoundLabel"
        Me._menuUnitSoundLabel.Size = New System.Drawing.Size(41, 12)
        Me._menuUnitSoundLabel.TabIndex = 29
        Me._menuUnitSoundLabel.Text = "音環境"
        Me._menuUnitSoundLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitSecurityLabel
        '
        Me._menuUnitSecurityLabel.AutoSize = True
        Me._menuUnitSecurityLabel.Location = New System.Drawing.Point(441, 168)
        Me._menuUnitSecurityLabel.Name = "_menuUnitSecurityLabel"
        Me._menuUnitSecurityLabel.Size = New System.Drawing.Size(29, 12)
        Me._menuUnitSecurityLabel.TabIndex = 35
        Me._menuUnitSecurityLabel.Text = "防犯"
        Me._menuUnitSecurityLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitOldPersonCommonLabel
        '
        Me._menuUnitOldPersonCommonLabel.AutoSize = True
        Me._menuUnitOldPersonCommonLabel.Location = New System.Drawing.Point(323, 168)
        Me._menuUnitOldPersonCommonLabel.Name = "_menuUnitOldPersonCommonLabel"
        Me._menuUnitOldPersonCommonLabel.Size = New System.Drawing.Size(65, 24)
        Me._menuUnitOldPersonCommonLabel.TabIndex = 33
        Me._menuUnitOldPersonCommonLabel.Text = "高齢者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（共用部分）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._menuUnitOldPersonCommonLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitOldPersonExclusiveLabel
        '
        Me._menuUnitOldPersonExclusiveLabel.AutoSize = True
        Me._menuUnitOldPersonExclusiveLabel.Location = New System.Drawing.Point(223, 168)
        Me._menuUnitOldPersonExclusiveLabel.Name = "_menuUnitOldPersonExclusiveLabel"
        Me._menuUnitOldPersonExclusiveLabel.Size = New System.Drawing.Size(65, 24)
        Me._menuUnitOldPersonExclusiveLabel.TabIndex = 31
        Me._menuUnitOldPersonExclusiveLabel.Text = "高齢者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（専用部分）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me._menuUnitOldPersonExclusiveLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitLightLabel
        '
        Me._menuUnitLightLabel.AutoSize = True
        Me._menuUnitLightLabel.Location = New System.Drawing.Point(26, 168)
        Me._menuUnitLightLabel.Name = "_menuUnitLightLabel"
        Me._menuUnitLightLabel.Size = New System.Drawing.Size(59, 12)
        Me._menuUnitLightLabel.TabIndex = 27
        Me._menuUnitLightLabel.Text = "光・視環境"
        Me._menuUnitLightLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitAirLabel
        '
        Me._menuUnitAirLabel.AutoSize = True
        Me._menuUnitAirLabel.Location = New System.Drawing.Point(429, 79)
        Me._menuUnitAirLabel.Name = "_menuUnitAirLabel"
        Me._menuUnitAirLabel.Size = New System.Drawing.Size(53, 12)
        Me._menuUnitAirLabel.TabIndex = 25
        Me._menuUnitAirLabel.Text = "空気環境"
        Me._menuUnitAirLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitThermalLabel
        '
        Me._menuUnitThermalLabel.AutoSize = True
        Me._menuUnitThermalLabel.Location = New System.Drawing.Point(329, 79)
        Me._menuUnitThermalLabel.Name = "_menuUnitThermalLabel"
        Me._menuUnitThermalLabel.Size = New System.Drawing.Size(53, 12)
        Me._menuUnitThermalLabel.TabIndex = 23
        Me._menuUnitThermalLabel.Text = "温熱環境"
        Me._menuUnitThermalLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitRenewalLabel
        '
        Me._menuUnitRenewalLabel.AutoSize = True
        Me._menuUnitRenewalLabel.Location = New System.Drawing.Point(229, 79)
        Me._menuUnitRenewalLabel.Name = "_menuUnitRenewalLabel"
        Me._menuUnitRenewalLabel.Size = New System.Drawing.Size(53, 24)
        Me._menuUnitRenewalLabel.TabIndex = 21
        Me._menuUnitRenewalLabel.Text = "更新対策" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（住戸）"
        Me._menuUnitRenewalLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitMaintenanceLabel
        '
        Me._menuUnitMaintenanceLabel.AutoSize = True
        Me._menuUnitMaintenanceLabel.Location = New System.Drawing.Point(117, 79)
        Me._menuUnitMaintenanceLabel.Name = "_menuUnitMaintenanceLabel"
        Me._menuUnitMaintenanceLabel.Size = New System.Drawing.Size(77, 24)
        Me._menuUnitMaintenanceLabel.TabIndex = 19
        Me._menuUnitMaintenanceLabel.Text = "維持管理対策" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（専用配管）"
        Me._menuUnitMaintenanceLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitFireLabel
        '
        Me._menuUnitFireLabel.AutoSize = True
        Me._menuUnitFireLabel.Location = New System.Drawing.Point(18, 79)
        Me._menuUnitFireLabel.Name = "_menuUnitFireLabel"
        Me._menuUnitFireLabel.Size = New System.Drawing.Size(75, 24)
        Me._menuUnitFireLabel.TabIndex = 17
        Me._menuUnitFireLabel.Text = "火災時の安全" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（住戸）"
        Me._menuUnitFireLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuUnitSoundButton
        '
        Me._menuUnitSoundButton.Image = My.Resources.Resources.住戸_音_42x42
        Me._menuUnitSoundButton.Location = New System.Drawing.Point(129, 111)
        Me._menuUnitSoundButton.Name = "_menuUnitSoundButton"
        Me._menuUnitSoundButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitSoundButton.TabIndex = 28
        Me._menuUnitSoundButton.UseVisualStyleBackColor = True
        '
        '_menuUnitSecurityButton
        '
        Me._menuUnitSecurityButton.Image = My.Resources.Resources.住戸_防犯_42x42
        Me._menuUnitSecurityButton.Location = New System.Drawing.Point(428, 111)
        Me._menuUnitSecurityButton.Name = "_menuUnitSecurityButton"
        Me._menuUnitSecurityButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitSecurityButton.TabIndex = 34
        Me._menuUnitSecurityButton.UseVisualStyleBackColor = True
        '
        '_menuUnitOldPersonCommonButton
        '
        Me._menuUnitOldPersonCommonButton.Image = My.Resources.Resources.住戸_高齢者_共用_42x42
        Me._menuUnitOldPersonCommonButton.Location = New System.Drawing.Point(328, 111)
        Me._menuUnitOldPersonCommonButton.Name = "_menuUnitOldPersonCommonButton"
        Me._menuUnitOldPersonCommonButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitOldPersonCommonButton.TabIndex = 32
        Me._menuUnitOldPersonCommonButton.UseVisualStyleBackColor = True
        '
        '_menuUnitOldPersonExclusiveButton
        '
        Me._menuUnitOldPersonExclusiveButton.BackColor = System.Drawing.Color.Transparent
        Me._menuUnitOldPersonExclusiveButton.Image = My.Resources.Resources.住戸_高齢者_専用_42x42
        Me._menuUnitOldPersonExclusiveButton.Location = New System.Drawing.Point(228, 111)
        Me._menuUnitOldPersonExclusiveButton.Name = "_menuUnitOldPersonExclusiveButton"
        Me._menuUnitOldPersonExclusiveButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitOldPersonExclusiveButton.TabIndex = 30
        Me._menuUnitOldPersonExclusiveButton.UseVisualStyleBackColor = False
        '
        '_menuUnitLightButton
        '
        Me._menuUnitLightButton.Image = My.Resources.Resources.住戸_光視_42x42
        Me._menuUnitLightButton.Location = New System.Drawing.Point(28, 111)
        Me._menuUnitLightButton.Name = "_menuUnitLightButton"
        Me._menuUnitLightButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitLightButton.TabIndex = 26
        Me._menuUnitLightButton.UseVisualStyleBackColor = True
        '
        '_menuUnitAirButton
        '
        Me._menuUnitAirButton.Image = My.Resources.Resources.住戸_空気環境_42x42
        Me._menuUnitAirButton.Location = New System.Drawing.Point(428, 22)
        Me._menuUnitAirButton.Name = "_menuUnitAirButton"
        Me._menuUnitAirButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitAirButton.TabIndex = 24
        Me._menuUnitAirButton.UseVisualStyleBackColor = True
        '
        '_menuUnitThermalButton
        '
        Me._menuUnitThermalButton.Image = My.Resources.Resources.住戸_温熱_42x42
        Me._menuUnitThermalButton.Location = New System.Drawing.Point(328, 22)
        Me._menuUnitThermalButton.Name = "_menuUnitThermalButton"
        Me._menuUnitThermalButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitThermalButton.TabIndex = 22
        Me._menuUnitThermalButton.UseVisualStyleBackColor = True
        '
        '_menuUnitRenewalButton
        '
        Me._menuUnitRenewalButton.Image = My.Resources.Resources.住戸_更新_42x42
        Me._menuUnitRenewalButton.Location = New System.Drawing.Point(228, 22)
        Me._menuUnitRenewalButton.Name = "_menuUnitRenewalButton"
        Me._menuUnitRenewalButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitRenewalButton.TabIndex = 20
        Me._menuUnitRenewalButton.UseVisualStyleBackColor = True
        '
        '_menuUnitMaintenanceButton
        '
        Me._menuUnitMaintenanceButton.Image = My.Resources.Resources.住戸_維持管理_42x42
        Me._menuUnitMaintenanceButton.Location = New System.Drawing.Point(128, 22)
        Me._menuUnitMaintenanceButton.Name = "_menuUnitMaintenanceButton"
        Me._menuUnitMaintenanceButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitMaintenanceButton.TabIndex = 18
        Me._menuUnitMaintenanceButton.UseVisualStyleBackColor = True
        '
        '_menuUnitFireButton
        '
        Me._menuUnitFireButton.Image = My.Resources.Resources.住戸_火災_42x42
        Me._menuUnitFireButton.Location = New System.Drawing.Point(28, 22)
        Me._menuUnitFireButton.Name = "_menuUnitFireButton"
        Me._menuUnitFireButton.Size = New System.Drawing.Size(54, 54)
        Me._menuUnitFireButton.TabIndex = 16
        Me._menuUnitFireButton.UseVisualStyleBackColor = True
        '
        '_menuConfirmResultButton
        '
        Me._menuConfirmResultButton.Image = My.Resources.Resources.結果確認_42x42
        Me._menuConfirmResultButton.Location = New System.Drawing.Point(507, 394)
        Me._menuConfirmResultButton.Name = "_menuConfirmResultButton"
        Me._menuConfirmResultButton.Size = New System.Drawing.Size(104, 54)
        Me._menuConfirmResultButton.TabIndex = 50
        Me._menuConfirmResultButton.UseVisualStyleBackColor = True
        '
        '_buildingGroup
        '
        Me._buildingGroup.Controls.Add(Me._menuBuildingUpdateLabel)
        Me._buildingGroup.Controls.Add(Me._menuBuildingMaintenanceLabel)
        Me._buildingGroup.Controls.Add(Me._menuBuildingDeterirationLabel)
        Me._buildingGroup.Controls.Add(Me._menuBuildingFireLabel)
        Me._buildingGroup.Controls.Add(Me._menuBuildingStructureLabel)
        Me._buildingGroup.Controls.Add(Me._menuBuildingUpdateButton)
        Me._buildingGroup.Controls.Add(Me._menuBuildingMaintenanceButton)
        Me._buildingGroup.Controls.Add(Me._menuBuildingDeterirationButton)
        Me._buildingGroup.Controls.Add(Me._menuBuildingFireButton)
        Me._buildingGroup.Controls.Add(Me._menuBuildingStructureButton)
        Me._buildingGroup.Location = New System.Drawing.Point(130, 3)
        Me._buildingGroup.Name = "_buildingGroup"
        Me._buildingGroup.Size = New System.Drawing.Size(504, 117)
        Me._buildingGroup.TabIndex = 4
        Me._buildingGroup.TabStop = False
        Me._buildingGroup.Text = "設計内容説明書（住棟）"
        '
        '_menuBuildingUpdateLabel
        '
        Me._menuBuildingUpdateLabel.AutoSize = True
        Me._menuBuildingUpdateLabel.Location = New System.Drawing.Point(417, 82)
        Me._menuBuildingUpdateLabel.Name = "_menuBuildingUpdateLabel"
        Me._menuBuildingUpdateLabel.Size = New System.Drawing.Size(77, 24)
        Me._menuBuildingUpdateLabel.TabIndex = 14
        Me._menuBuildingUpdateLabel.Text = "更新対策" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（共用排水管）"
        Me._menuBuildingUpdateLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuBuildingMaintenanceLabel
        '
        Me._menuBuildingMaintenanceLabel.AutoSize = True
        Me._menuBuildingMaintenanceLabel.Location = New System.Drawing.Point(317, 82)
        Me._menuBuildingMaintenanceLabel.Name = "_menuBuildingMaintenanceLabel"
        Me._menuBuildingMaintenanceLabel.Size = New System.Drawing.Size(77, 24)
        Me._menuBuildingMaintenanceLabel.TabIndex = 12
        Me._menuBuildingMaintenanceLabel.Text = "維持管理対策" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（共用配管）"
        Me._menuBuildingMaintenanceLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuBuildingDeterirationLabel
        '
        Me._menuBuildingDeterirationLabel.AutoSize = True
        Me._menuBuildingDeterirationLabel.Location = New System.Drawing.Point(224, 82)
        Me._menuBuildingDeterirationLabel.Name = "_menuBuildingDeterirationLabel"
        Me._menuBuildingDeterirationLabel.Size = New System.Drawing.Size(63, 12)
        Me._menuBuildingDeterirationLabel.TabIndex = 10
        Me._menuBuildingDeterirationLabel.Text = "劣化の軽減"
        Me._menuBuildingDeterirationLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuBuildingFireLabel
        '
        Me._menuBuildingFireLabel.AutoSize = True
        Me._menuBuildingFireLabel.Location = New System.Drawing.Point(118, 82)
        Me._menuBuildingFireLabel.Name = "_menuBuildingFireLabel"
        Me._menuBuildingFireLabel.Size = New System.Drawing.Size(75, 24)
        Me._menuBuildingFireLabel.TabIndex = 8
        Me._menuBuildingFireLabel.Text = "火災時の安全" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（住棟）"
        Me._menuBuildingFireLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuBuildingStructureLabel
        '
        Me._menuBuildingStructureLabel.AutoSize = True
        Me._menuBuildingStructureLabel.Location = New System.Drawing.Point(23, 82)
        Me._menuBuildingStructureLabel.Name = "_menuBuildingStructureLabel"
        Me._menuBuildingStructureLabel.Size = New System.Drawing.Size(63, 12)
        Me._menuBuildingStructureLabel.TabIndex = 6
        Me._menuBuildingStructureLabel.Text = "構造の安定"
        Me._menuBuildingStructureLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuBuildingUpdateButton
        '
        Me._menuBuildingUpdateButton.Image = My.Resources.Resources.住棟_更新_42x42
        Me._menuBuildingUpdateButton.Location = New System.Drawing.Point(428, 25)
        Me._menuBuildingUpdateButton.Name = "_menuBuildingUpdateButton"
        Me._menuBuildingUpdateButton.Size = New System.Drawing.Size(54, 54)
        Me._menuBuildingUpdateButton.TabIndex = 13
        Me._menuBuildingUpdateButton.UseVisualStyleBackColor = True
        '
        '_menuBuildingMaintenanceButton
        '
        Me._menuBuildingMaintenanceButton.Image = My.Resources.Resources.住棟_維持管理_42x42
        Me._menuBuildingMaintenanceButton.Location = New System.Drawing.Point(328, 25)
        Me._menuBuildingMaintenanceButton.Name = "_menuBuildingMaintenanceButton"
        Me._menuBuildingMaintenanceButton.Size = New System.Drawing.Size(54, 54)
        Me._menuBuildingMaintenanceButton.TabIndex = 11
        Me._menuBuildingMaintenanceButton.UseVisualStyleBackColor = True
        '
        '_menuBuildingDeterirationButton
        '
        Me._menuBuildingDeterirationButton.Image = My.Resources.Resources.住棟_劣化_42x42
        Me._menuBuildingDeterirationButton.Location = New System.Drawing.Point(228, 25)
        Me._menuBuildingDeterirationButton.Name = "_menuBuildingDeterirationButton"
        Me._menuBuildingDeterirationButton.Size = New System.Drawing.Size(54, 54)
        Me._menuBuildingDeterirationButton.TabIndex = 9
        Me._menuBuildingDeterirationButton.UseVisualStyleBackColor = True
        '
        '_menuBuildingFireButton
        '
        Me._menuBuildingFireButton.Image = My.Resources.Resources.住棟_火災_42x42
        Me._menuBuildingFireButton.Location = New System.Drawing.Point(128, 25)
        Me._menuBuildingFireButton.Name = "_menuBuildingFireButton"
        Me._menuBuildingFireButton.Size = New System.Drawing.Size(54, 54)
        Me._menuBuildingFireButton.TabIndex = 7
        Me._menuBuildingFireButton.UseVisualStyleBackColor = True
        '
        '_menuBuildingStructureButton
        '
        Me._menuBuildingStructureButton.Image = My.Resources.Resources.住棟_構造_42x42
        Me._menuBuildingStructureButton.Location = New System.Drawing.Point(28, 25)
        Me._menuBuildingStructureButton.Name = "_menuBuildingStructureButton"
        Me._menuBuildingStructureButton.Size = New System.Drawing.Size(54, 54)
        Me._menuBuildingStructureButton.TabIndex = 5
        Me._menuBuildingStructureButton.UseVisualStyleBackColor = True
        '
        '_modifyDisplayItemLabel
        '
        Me._modifyDisplayItemLabel.AutoSize = True
        Me._modifyDisplayItemLabel.Location = New System.Drawing.Point(8, 303)
        Me._modifyDisplayItemLabel.Name = "_modifyDisplayItemLabel"
        Me._modifyDisplayItemLabel.Size = New System.Drawing.Size(111, 12)
        Me._modifyDisplayItemLabel.TabIndex = 23
        Me._modifyDisplayItemLabel.Text = "変更表示事項の選択"
        Me._modifyDisplayItemLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuApplicationLabel
        '
        Me._menuApplicationLabel.Location = New System.Drawing.Point(24, 85)
        Me._menuApplicationLabel.Name = "_menuApplicationLabel"
        Me._menuApplicationLabel.Size = New System.Drawing.Size(75, 12)
        Me._menuApplicationLabel.TabIndex = 23
        Me._menuApplicationLabel.Text = "申請書の作成"
        Me._menuApplicationLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuConfirmResultLabel
        '
        Me._menuConfirmResultLabel.AutoSize = True
        Me._menuConfirmResultLabel.Location = New System.Drawing.Point(533, 451)
        Me._menuConfirmResultLabel.Name = "_menuConfirmResultLabel"
        Me._menuConfirmResultLabel.Size = New System.Drawing.Size(53, 12)
        Me._menuConfirmResultLabel.TabIndex = 51
        Me._menuConfirmResultLabel.Text = "結果確認"
        Me._menuConfirmResultLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_menuDiagramLabel
        '
        Me._menuDiagramLabel.Location = New System.Drawing.Point(14, 194)
        Me._menuDiagramLabel.Name = "_menuDiagramLabel"
        Me._menuDiagramLabel.Size = New System.Drawing.Size(99, 12)
        Me._menuDiagramLabel.TabIndex = 24
        Me._menuDiagramLabel.Text = "住戸構成図の作成"
        Me._menuDiagramLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_select20230401AfterButton
        '
        Me._select20230401AfterButton.BackColor = System.Drawing.Color.Coral
        Me._select20230401AfterButton.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._select20230401AfterButton.ForeColor = System.Drawing.Color.White
        Me._select20230401AfterButton.Location = New System.Drawing.Point(4, 219)
        Me._select20230401AfterButton.Name = "_select20230401AfterButton"
        Me._select20230401AfterButton.Size = New System.Drawing.Size(120, 48)
        Me._select20230401AfterButton.TabIndex = 63
        Me._select20230401AfterButton.Text = "2023年4月1日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "以　降"
        Me._select20230401AfterButton.UseVisualStyleBackColor = False
        '
        'MainWindow
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 933)
        Me.Controls.Add(Me._clientAreaPane)
        Me.Controls.Add(Me._mainStatusStrip)
        Me.Controls.Add(Me._mainToolStrip)
        Me.Controls.Add(Me._mainWindowMenuStrip)
        Me.Name = "MainWindow"
        Me.Text = "ERI住宅性能評価申請支援システム Version 1.0"
        Me._mainWindowMenuStrip.ResumeLayout(False)
        Me._mainWindowMenuStrip.PerformLayout()
        Me._mainToolStrip.ResumeLayout(False)
        Me._mainToolStrip.PerformLayout()
        Me._mainStatusStrip.ResumeLayout(False)
        Me._mainStatusStrip.PerformLayout()
        Me._clientAreaPane.ResumeLayout(False)
        Me._menuContainer.ResumeLayout(False)
        Me._informationPanePanel.ResumeLayout(False)
        Me._informationPanePanel.PerformLayout()
        Me._constructionModePanel.ResumeLayout(False)
        Me._requestTimeSelectPanel.ResumeLayout(False)
        Me._requestTimeSelectPanel.PerformLayout()
        Me._functionPanel.ResumeLayout(False)
        Me._designModeControlPanel.ResumeLayout(False)
        Me._designModePanel.ResumeLayout(False)
        CType(Me._projectModePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._evaluatedPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me._menuButtonPanel.ResumeLayout(False)
        Me._menuButtonPanel.PerformLayout()
        Me._projectInformationGroupBox.ResumeLayout(False)
        Me._projectInformationGroupBox.PerformLayout()
        Me._unitGroup.ResumeLayout(False)
        Me._unitGroup.PerformLayout()
        Me._buildingGroup.ResumeLayout(False)
        Me._buildingGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
