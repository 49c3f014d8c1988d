Namespace ZALLALOR
Partial Class ApplicationLiquefaction
    Inherits WorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._otherHistorysGroupBox = New System.Windows.Forms.GroupBox()
        Me._otherHistoryTextBox = New System.Windows.Forms.TextBox()
        Me._otherHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me._seaCheckBox = New System.Windows.Forms.CheckBox()
        Me._pondOrRiverCheckBox = New System.Windows.Forms.CheckBox()
        Me._paddyCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherHistoryMaterialsNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherHistoryMaterialsThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherHistoryRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._otherHistUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._otherHistNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._otherHistThereRadioButton = New System.Windows.Forms.RadioButton()
        Me._beforeHistoryLabel = New System.Windows.Forms.Label()
        Me._otherHistorySourceLabel = New System.Windows.Forms.Label()
        Me._otherHistoryPresenceLabel = New System.Windows.Forms.Label()
        Me._landClassificationGroupBox = New System.Windows.Forms.GroupBox()
        Me._landClassMaterialsNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._landClassMaterialsThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._landClassRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._landClassNameTextBox = New System.Windows.Forms.TextBox()
        Me._landClassUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._landClassNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._landClassThereRadioButton = New System.Windows.Forms.RadioButton()
        Me._landClassNameLabel = New System.Windows.Forms.Label()
        Me._landClassInfoSourceLabel = New System.Windows.Forms.Label()
        Me._landClassPresenceLabel = New System.Windows.Forms.Label()
        Me._globalMemoGroupBox = New System.Windows.Forms.GroupBox()
        Me._globalMemoTextBox = New System.Windows.Forms.TextBox()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._groundExplorationGroupBox = New System.Windows.Forms.GroupBox()
        Me._groundExpMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._groundExpMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._groundExpRemarksTextBox = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me._sampleNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._sampleThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._groundExpSpecTextBox = New System.Windows.Forms.TextBox()
        Me._groundExpMethodTextBox = New System.Windows.Forms.TextBox()
        Me._groundExpUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._groundExpNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._groundExpThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me._baseWorksMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._baseWorksMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me._baseWorksNameTextBox = New System.Windows.Forms.TextBox()
        Me._baseWorksTimeTextBox = New System.Windows.Forms.TextBox()
        Me._baseWorksRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._baseWorksContentsTextBox = New System.Windows.Forms.TextBox()
        Me._baseWorksPlanTextBox = New System.Windows.Forms.TextBox()
        Me._baseWorksUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._baseWorksNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._baseWorksThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me._otherWorksMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherWorksMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me._otherWorksNameTextBox = New System.Windows.Forms.TextBox()
        Me._otherWorksTimeTextBox = New System.Windows.Forms.TextBox()
        Me._otherWorksRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._otherWorksContentsTextBox = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me._otherWorksreportNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherWorksReportThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherWorksPlanTextBox = New System.Windows.Forms.TextBox()
        Me._otherWorksUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._otherWorksNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._otherWorksThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._relatedWorksMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._relatedWorksMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me._relatedWorksNameTextBox = New System.Windows.Forms.TextBox()
        Me._relatedWorksTimeTextBox = New System.Windows.Forms.TextBox()
        Me._relatedWorksRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._relatedWorksContentsTextBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me._relatedWorksReportNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._relatedWorksReportThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._relatedWorksPlanTextBox = New System.Windows.Forms.TextBox()
        Me._relatedWorksUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._relatedWorksNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._relatedWorksThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._residentialLotsMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._residentialLotsMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._sitePreparationNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._sitePreparationThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._residentialLotsRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._residentialLotsUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._residentialLotsNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._residentialLotsThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._liquefyIndexMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._liquefyIndexMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._liquefyIndexTextBox = New System.Windows.Forms.TextBox()
        Me._liquefyIndexNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._liquefyIndexThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._waterLevelGroupBox = New System.Windows.Forms.GroupBox()
        Me._waterLevelMaterialNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._waterLevelMaterialThereCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._waterLevelMesMethodTextBox = New System.Windows.Forms.TextBox()
        Me._waterLevelRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._waterLevelTextBox = New System.Windows.Forms.TextBox()
        Me._waterLevelUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._waterLevelNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._waterLevelThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._liquefyHistoryGroupBox = New System.Windows.Forms.GroupBox()
        Me._notHaveHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me._haveHistoryCheckBox = New System.Windows.Forms.CheckBox()
        Me._historyMaterialsNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._historyMaterialsThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._histroryRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._historyUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._historyNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._historyThereRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._historyInfoSourceLabel = New System.Windows.Forms.Label()
        Me._historyPresenceLabel = New System.Windows.Forms.Label()
        Me._liquefyMapGroupBox = New System.Windows.Forms.GroupBox()
        Me._mapMaterialsNoneCheckBox = New System.Windows.Forms.CheckBox()
        Me._mapMaterialsThereCheckBox = New System.Windows.Forms.CheckBox()
        Me._mapRemarksTextBox = New System.Windows.Forms.TextBox()
        Me._liquefyInformationTextBox = New System.Windows.Forms.TextBox()
        Me._mapUnKnownRadioButton = New System.Windows.Forms.RadioButton()
        Me._mapNoneRadioButton = New System.Windows.Forms.RadioButton()
        Me._mapThereRadioButton = New System.Windows.Forms.RadioButton()
        Me._liquefyInformationLabel = New System.Windows.Forms.Label()
        Me._mapInfoSourceLabel = New System.Windows.Forms.Label()
        Me._mapInfoPresenceLabel = New System.Windows.Forms.Label()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._otherHistorysGroupBox.SuspendLayout()
        Me._landClassificationGroupBox.SuspendLayout()
        Me._globalMemoGroupBox.SuspendLayout()
        Me._groundExplorationGroupBox.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._waterLevelGroupBox.SuspendLayout()
        Me._liquefyHistoryGroupBox.SuspendLayout()
        Me._liquefyMapGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._headerLabel2)
        Me._workAreaPanel.Controls.Add(Me._otherHistorysGroupBox)
        Me._workAreaPanel.Controls.Add(Me._landClassificationGroupBox)
        Me._workAreaPanel.Controls.Add(Me._globalMemoGroupBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel4)
        Me._workAreaPanel.Controls.Add(Me._groundExplorationGroupBox)
        Me._workAreaPanel.Controls.Add(Me.GroupBox6)
        Me._workAreaPanel.Controls.Add(Me._headerLabel3)
        Me._workAreaPanel.Controls.Add(Me.GroupBox5)
        Me._workAreaPanel.Controls.Add(Me.GroupBox3)
        Me._workAreaPanel.Controls.Add(Me.GroupBox2)
        Me._workAreaPanel.Controls.Add(Me.GroupBox1)
        Me._workAreaPanel.Controls.Add(Me._waterLevelGroupBox)
        Me._workAreaPanel.Controls.Add(Me._liquefyHistoryGroupBox)
        Me._workAreaPanel.Controls.Add(Me._liquefyMapGroupBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(8, 9)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(707, 1880)
        Me._workAreaPanel.TabIndex = 0
        '
        '_headerLabel2
        '
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 595)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(650, 18)
        Me._headerLabel2.TabIndex = 6
        Me._headerLabel2.Text = "（ロ）　個別の住宅敷地の情報"
        '
        '_otherHistorysGroupBox
        '
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryTextBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._seaCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._pondOrRiverCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._paddyCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryMaterialsNoneCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryMaterialsThereCheckBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryRemarksTextBox)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistUnKnownRadioButton)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistNoneRadioButton)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistThereRadioButton)
        Me._otherHistorysGroupBox.Controls.Add(Me._beforeHistoryLabel)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistorySourceLabel)
        Me._otherHistorysGroupBox.Controls.Add(Me._otherHistoryPresenceLabel)
        Me._otherHistorysGroupBox.Location = New System.Drawing.Point(15, 457)
        Me._otherHistorysGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me._otherHistorysGroupBox.Name = "_otherHistorysGroupBox"
        Me._otherHistorysGroupBox.Size = New System.Drawing.Size(665, 129)
        Me._otherHistorysGroupBox.TabIndex = 5
        Me._otherHistorysGroupBox.TabStop = False
        Me._otherHistorysGroupBox.Text = "その他土地利用履歴に関する資料"
        '
        '_otherHistoryTextBox
        '
        Me._otherHistoryTextBox.Location = New System.Drawing.Point(392, 45)
        Me._otherHistoryTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherHistoryTextBox.Name = "_otherHistoryTextBox"
        Me._otherHistoryTextBox.Size = New System.Drawing.Size(262, 19)
        Me._otherHistoryTextBox.TabIndex = 10
        '
        '_otherHistoryCheckBox
        '
        Me._otherHistoryCheckBox.AutoSize = True
        Me._otherHistoryCheckBox.Location = New System.Drawing.Point(341, 47)
        Me._otherHistoryCheckBox.Name = "_otherHistoryCheckBox"
        Me._otherHistoryCheckBox.Size = New System.Drawing.Size(55, 16)
        Me._otherHistoryCheckBox.TabIndex = 9
        Me._otherHistoryCheckBox.Text = "その他"
        Me._otherHistoryCheckBox.UseVisualStyleBackColor = True
        '
        '_seaCheckBox
        '
        Me._seaCheckBox.AutoSize = True
        Me._seaCheckBox.Location = New System.Drawing.Point(289, 47)
        Me._seaCheckBox.Name = "_seaCheckBox"
        Me._seaCheckBox.Size = New System.Drawing.Size(36, 16)
        Me._seaCheckBox.TabIndex = 8
        Me._seaCheckBox.Text = "海"
        Me._seaCheckBox.UseVisualStyleBackColor = True
        '
        '_pondOrRiverCheckBox
        '
        Me._pondOrRiverCheckBox.AutoSize = True
        Me._pondOrRiverCheckBox.Location = New System.Drawing.Point(208, 47)
        Me._pondOrRiverCheckBox.Name = "_pondOrRiverCheckBox"
        Me._pondOrRiverCheckBox.Size = New System.Drawing.Size(66, 16)
        Me._pondOrRiverCheckBox.TabIndex = 7
        Me._pondOrRiverCheckBox.Text = "池沼・川"
        Me._pondOrRiverCheckBox.UseVisualStyleBackColor = True
        '
        '_paddyCheckBox
        '
        Me._paddyCheckBox.AutoSize = True
        Me._paddyCheckBox.Location = New System.Drawing.Point(148, 47)
        Me._paddyCheckBox.Name = "_paddyCheckBox"
        Me._paddyCheckBox.Size = New System.Drawing.Size(48, 16)
        Me._paddyCheckBox.TabIndex = 6
        Me._paddyCheckBox.Text = "水田"
        Me._paddyCheckBox.UseVisualStyleBackColor = True
        '
        '_otherHistoryMaterialsNoneCheckBox
        '
        Me._otherHistoryMaterialsNoneCheckBox.AutoSize = True
        Me._otherHistoryMaterialsNoneCheckBox.Location = New System.Drawing.Point(248, 72)
        Me._otherHistoryMaterialsNoneCheckBox.Name = "_otherHistoryMaterialsNoneCheckBox"
        Me._otherHistoryMaterialsNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._otherHistoryMaterialsNoneCheckBox.TabIndex = 12
        Me._otherHistoryMaterialsNoneCheckBox.Text = "添付資料なし"
        Me._otherHistoryMaterialsNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_otherHistoryMaterialsThereCheckBox
        '
        Me._otherHistoryMaterialsThereCheckBox.AutoSize = True
        Me._otherHistoryMaterialsThereCheckBox.Location = New System.Drawing.Point(148, 72)
        Me._otherHistoryMaterialsThereCheckBox.Name = "_otherHistoryMaterialsThereCheckBox"
        Me._otherHistoryMaterialsThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._otherHistoryMaterialsThereCheckBox.TabIndex = 11
        Me._otherHistoryMaterialsThereCheckBox.Text = "添付資料あり"
        Me._otherHistoryMaterialsThereCheckBox.UseVisualStyleBackColor = True
        '
        '_otherHistoryRemarksTextBox
        '
        Me._otherHistoryRemarksTextBox.Location = New System.Drawing.Point(148, 89)
        Me._otherHistoryRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherHistoryRemarksTextBox.Multiline = True
        Me._otherHistoryRemarksTextBox.Name = "_otherHistoryRemarksTextBox"
        Me._otherHistoryRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._otherHistoryRemarksTextBox.TabIndex = 13
        '
        '_otherHistUnKnownRadioButton
        '
        Me._otherHistUnKnownRadioButton.AutoSize = True
        Me._otherHistUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._otherHistUnKnownRadioButton.Name = "_otherHistUnKnownRadioButton"
        Me._otherHistUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._otherHistUnKnownRadioButton.TabIndex = 5
        Me._otherHistUnKnownRadioButton.TabStop = True
        Me._otherHistUnKnownRadioButton.Text = "不明"
        Me._otherHistUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_otherHistNoneRadioButton
        '
        Me._otherHistNoneRadioButton.AutoSize = True
        Me._otherHistNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._otherHistNoneRadioButton.Name = "_otherHistNoneRadioButton"
        Me._otherHistNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._otherHistNoneRadioButton.TabIndex = 4
        Me._otherHistNoneRadioButton.TabStop = True
        Me._otherHistNoneRadioButton.Text = "無"
        Me._otherHistNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_otherHistThereRadioButton
        '
        Me._otherHistThereRadioButton.AutoSize = True
        Me._otherHistThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._otherHistThereRadioButton.Name = "_otherHistThereRadioButton"
        Me._otherHistThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._otherHistThereRadioButton.TabIndex = 3
        Me._otherHistThereRadioButton.TabStop = True
        Me._otherHistThereRadioButton.Text = "有"
        Me._otherHistThereRadioButton.UseVisualStyleBackColor = True
        '
        '_beforeHistoryLabel
        '
        Me._beforeHistoryLabel.AutoSize = True
        Me._beforeHistoryLabel.Location = New System.Drawing.Point(31, 48)
        Me._beforeHistoryLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._beforeHistoryLabel.Name = "_beforeHistoryLabel"
        Me._beforeHistoryLabel.Size = New System.Drawing.Size(95, 12)
        Me._beforeHistoryLabel.TabIndex = 1
        Me._beforeHistoryLabel.Text = "旧土地利用種別："
        '
        '_otherHistorySourceLabel
        '
        Me._otherHistorySourceLabel.AutoSize = True
        Me._otherHistorySourceLabel.Location = New System.Drawing.Point(31, 73)
        Me._otherHistorySourceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._otherHistorySourceLabel.Name = "_otherHistorySourceLabel"
        Me._otherHistorySourceLabel.Size = New System.Drawing.Size(65, 12)
        Me._otherHistorySourceLabel.TabIndex = 2
        Me._otherHistorySourceLabel.Text = "備考・出典："
        '
        '_otherHistoryPresenceLabel
        '
        Me._otherHistoryPresenceLabel.AutoSize = True
        Me._otherHistoryPresenceLabel.Location = New System.Drawing.Point(31, 24)
        Me._otherHistoryPresenceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._otherHistoryPresenceLabel.Name = "_otherHistoryPresenceLabel"
        Me._otherHistoryPresenceLabel.Size = New System.Drawing.Size(69, 12)
        Me._otherHistoryPresenceLabel.TabIndex = 0
        Me._otherHistoryPresenceLabel.Text = "情報の有無："
        '
        '_landClassificationGroupBox
        '
        Me._landClassificationGroupBox.Controls.Add(Me._landClassMaterialsNoneCheckBox)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassMaterialsThereCheckBox)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassRemarksTextBox)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassNameTextBox)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassUnKnownRadioButton)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassNoneRadioButton)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassThereRadioButton)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassNameLabel)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassInfoSourceLabel)
        Me._landClassificationGroupBox.Controls.Add(Me._landClassPresenceLabel)
        Me._landClassificationGroupBox.Location = New System.Drawing.Point(15, 324)
        Me._landClassificationGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me._landClassificationGroupBox.Name = "_landClassificationGroupBox"
        Me._landClassificationGroupBox.Size = New System.Drawing.Size(665, 127)
        Me._landClassificationGroupBox.TabIndex = 4
        Me._landClassificationGroupBox.TabStop = False
        Me._landClassificationGroupBox.Text = "地形分類"
        '
        '_landClassMaterialsNoneCheckBox
        '
        Me._landClassMaterialsNoneCheckBox.AutoSize = True
        Me._landClassMaterialsNoneCheckBox.Location = New System.Drawing.Point(248, 71)
        Me._landClassMaterialsNoneCheckBox.Name = "_landClassMaterialsNoneCheckBox"
        Me._landClassMaterialsNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._landClassMaterialsNoneCheckBox.TabIndex = 8
        Me._landClassMaterialsNoneCheckBox.Text = "添付資料なし"
        Me._landClassMaterialsNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_landClassMaterialsThereCheckBox
        '
        Me._landClassMaterialsThereCheckBox.AutoSize = True
        Me._landClassMaterialsThereCheckBox.Location = New System.Drawing.Point(148, 71)
        Me._landClassMaterialsThereCheckBox.Name = "_landClassMaterialsThereCheckBox"
        Me._landClassMaterialsThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._landClassMaterialsThereCheckBox.TabIndex = 7
        Me._landClassMaterialsThereCheckBox.Text = "添付資料あり"
        Me._landClassMaterialsThereCheckBox.UseVisualStyleBackColor = True
        '
        '_landClassRemarksTextBox
        '
        Me._landClassRemarksTextBox.Location = New System.Drawing.Point(148, _textBytes_2)
        Me._landClassRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._landClassRemarksTextBox.Multiline = True
        Me._landClassRemarksTextBox.Name = "_landClassRemarksTextBox"
        Me._landClassRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._landClassRemarksTextBox.TabIndex = 9
        '
        '_landClassNameTextBox
        '
        Me._landClassNameTextBox.Location = New System.Drawing.Point(148, 45)
        Me._landClassNameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._landClassNameTextBox.Name = "_landClassNameTextBox"
        Me._landClassNameTextBox.Size = New System.Drawing.Size(506, 19)
        Me._landClassNameTextBox.TabIndex = 6
        '
        '_landClassUnKnownRadioButton
        '
        Me._landClassUnKnownRadioButton.AutoSize = True
        Me._landClassUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._landClassUnKnownRadioButton.Name = "_landClassUnKnownRadioButton"
        Me._landClassUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._landClassUnKnownRadioButton.TabIndex = 5
        Me._landClassUnKnownRadioButton.TabStop = True
        Me._landClassUnKnownRadioButton.Text = "不明"
        Me._landClassUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_landClassNoneRadioButton
        '
        Me._landClassNoneRadioButton.AutoSize = True
        Me._landClassNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._landClassNoneRadioButton.Name = "_landClassNoneRadioButton"
        Me._landClassNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._landClassNoneRadioButton.TabIndex = 4
        Me._landClassNoneRadioButton.TabStop = True
        Me._landClassNoneRadioButton.Text = "無"
        Me._landClassNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_landClassThereRadioButton
        '
        Me._landClassThereRadioButton.AutoSize = True
        Me._landClassThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._landClassThereRadioButton.Name = "_landClassThereRadioButton"
        Me._landClassThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._landClassThereRadioButton.TabIndex = 3
        Me._landClassThereRadioButton.TabStop = True
        Me._landClassThereRadioButton.Text = "有"
        Me._landClassThereRadioButton.UseVisualStyleBackColor = True
        '
        '_landClassNameLabel
        '
        Me._landClassNameLabel.AutoSize = True
        Me._landClassNameLabel.Location = New System.Drawing.Point(31, 48)
        Me._landClassNameLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._landClassNameLabel.Name = "_landClassNameLabel"
        Me._landClassNameLabel.Size = New System.Drawing.Size(102, 12)
        Me._landClassNameLabel.TabIndex = 1
        Me._landClassNameLabel.Text = "該当する地形名称："
        '
        '_landClassInfoSourceLabel
        '
        Me._landClassInfoSourceLabel.AutoSize = True
        Me._landClassInfoSourceLabel.Location = New System.Drawing.Point(31, 72)
        Me._landClassInfoSourceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._landClassInfoSourceLabel.Name = "_landClassInfoSourceLabel"
        Me._landClassInfoSourceLabel.Size = New System.Drawing.Size(65, 12)
        Me._landClassInfoSourceLabel.TabIndex = 2
        Me._landClassInfoSourceLabel.Text = "備考・出典："
        '
        '_landClassPresenceLabel
        '
        Me._landClassPresenceLabel.AutoSize = True
        Me._landClassPresenceLabel.Location = New System.Drawing.Point(31, 24)
        Me._landClassPresenceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._landClassPresenceLabel.Name = "_landClassPresenceLabel"
        Me._landClassPresenceLabel.Size = New System.Drawing.Size(69, 12)
        Me._landClassPresenceLabel.TabIndex = 0
        Me._landClassPresenceLabel.Text = "情報の有無："
        '
        '_globalMemoGroupBox
        '
        Me._globalMemoGroupBox.Controls.Add(Me._globalMemoTextBox)
        Me._globalMemoGroupBox.Location = New System.Drawing.Point(14, 1932)
        Me._globalMemoGroupBox.Margin = New System.Windows.Forms.Padding(0)
        Me._globalMemoGroupBox.Name = "_globalMemoGroupBox"
        Me._globalMemoGroupBox.Size = New System.Drawing.Size(665, 48)
        Me._globalMemoGroupBox.TabIndex = 17
        Me._globalMemoGroupBox.TabStop = False
        '
        '_globalMemoTextBox
        '
        Me._globalMemoTextBox.Location = New System.Drawing.Point(33, 11)
        Me._globalMemoTextBox.Multiline = True
        Me._globalMemoTextBox.Name = "_globalMemoTextBox"
        Me._globalMemoTextBox.Size = New System.Drawing.Size(621, 31)
        Me._globalMemoTextBox.TabIndex = 16
        '
        '_headerLabel4
        '
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(12, 1912)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(649, 18)
        Me._headerLabel4.TabIndex = 15
        Me._headerLabel4.Text = " 備　考"
        '
        '_groundExplorationGroupBox
        '
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpMaterialNoneCheckBox)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpMaterialThereCheckBox)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpRemarksTextBox)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label30)
        Me._groundExplorationGroupBox.Controls.Add(Me._sampleNoneCheckBox)
        Me._groundExplorationGroupBox.Controls.Add(Me._sampleThereCheckBox)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label6)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label5)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpSpecTextBox)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpMethodTextBox)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpUnKnownRadioButton)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpNoneRadioButton)
        Me._groundExplorationGroupBox.Controls.Add(Me._groundExpThereRadioButton)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label2)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label3)
        Me._groundExplorationGroupBox.Controls.Add(Me.Label4)
        Me._groundExplorationGroupBox.Location = New System.Drawing.Point(15, 616)
        Me._groundExplorationGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me._groundExplorationGroupBox.Name = "_groundExplorationGroupBox"
        Me._groundExplorationGroupBox.Size = New System.Drawing.Size(665, 172)
        Me._groundExplorationGroupBox.TabIndex = 7
        Me._groundExplorationGroupBox.TabStop = False
        Me._groundExplorationGroupBox.Text = "敷地の地盤調査の記録"
        '
        '_groundExpMaterialNoneCheckBox
        '
        Me._groundExpMaterialNoneCheckBox.AutoSize = True
        Me._groundExpMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 118)
        Me._groundExpMaterialNoneCheckBox.Name = "_groundExpMaterialNoneCheckBox"
        Me._groundExpMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._groundExpMaterialNoneCheckBox.TabIndex = 15
        Me._groundExpMaterialNoneCheckBox.Text = "添付資料なし"
        Me._groundExpMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_groundExpMaterialThereCheckBox
        '
        Me._groundExpMaterialThereCheckBox.AutoSize = True
        Me._groundExpMaterialThereCheckBox.Location = New System.Drawing.Point(148, 118)
        Me._groundExpMaterialThereCheckBox.Name = "_groundExpMaterialThereCheckBox"
        Me._groundExpMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._groundExpMaterialThereCheckBox.TabIndex = 14
        Me._groundExpMaterialThereCheckBox.Text = "添付資料あり"
        Me._groundExpMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        '_groundExpRemarksTextBox
        '
        Me._groundExpRemarksTextBox.Location = New System.Drawing.Point(148, 135)
        Me._groundExpRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._groundExpRemarksTextBox.Multiline = True
        Me._groundExpRemarksTextBox.Name = "_groundExpRemarksTextBox"
        Me._groundExpRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._groundExpRemarksTextBox.TabIndex = 13
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(31, 96)
        Me.Label30.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "試料採取："
        '
        '_sampleNoneCheckBox
        '
        Me._sampleNoneCheckBox.AutoSize = True
        Me._sampleNoneCheckBox.Location = New System.Drawing.Point(198, 95)
        Me._sampleNoneCheckBox.Name = "_sampleNoneCheckBox"
        Me._sampleNoneCheckBox.Size = New System.Drawing.Size(43, 16)
        Me._sampleNoneCheckBox.TabIndex = 12
        Me._sampleNoneCheckBox.Text = "なし"
        Me._sampleNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_sampleThereCheckBox
        '
        Me._sampleThereCheckBox.AutoSize = True
        Me._sampleThereCheckBox.Location = New System.Drawing.Point(148, 95)
        Me._sampleThereCheckBox.Name = "_sampleThereCheckBox"
        Me._sampleThereCheckBox.Size = New System.Drawing.Size(42, 16)
        Me._sampleThereCheckBox.TabIndex = 11
        Me._sampleThereCheckBox.Text = "あり"
        Me._sampleThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(107, 73)
        Me.Label6.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "仕様："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(107, 48)
        Me.Label5.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "方法："
        '
        '_groundExpSpecTextBox
        '
        Me._groundExpSpecTextBox.Location = New System.Drawing.Point(148, 70)
        Me._groundExpSpecTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._groundExpSpecTextBox.Name = "_groundExpSpecTextBox"
        Me._groundExpSpecTextBox.Size = New System.Drawing.Size(506, 19)
        Me._groundExpSpecTextBox.TabIndex = 10
        '
        '_groundExpMethodTextBox
        '
        Me._groundExpMethodTextBox.Location = New System.Drawing.Point(148, 45)
        Me._groundExpMethodTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._groundExpMethodTextBox.Name = "_groundExpMethodTextBox"
        Me._groundExpMethodTextBox.Size = New System.Drawing.Size(506, 19)
        Me._groundExpMethodTextBox.TabIndex = 8
        '
        '_groundExpUnKnownRadioButton
        '
        Me._groundExpUnKnownRadioButton.AutoSize = True
        Me._groundExpUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._groundExpUnKnownRadioButton.Name = "_groundExpUnKnownRadioButton"
        Me._groundExpUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._groundExpUnKnownRadioButton.TabIndex = 6
        Me._groundExpUnKnownRadioButton.TabStop = True
        Me._groundExpUnKnownRadioButton.Text = "不明"
        Me._groundExpUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_groundExpNoneRadioButton
        '
        Me._groundExpNoneRadioButton.AutoSize = True
        Me._groundExpNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._groundExpNoneRadioButton.Name = "_groundExpNoneRadioButton"
        Me._groundExpNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._groundExpNoneRadioButton.TabIndex = 5
        Me._groundExpNoneRadioButton.TabStop = True
        Me._groundExpNoneRadioButton.Text = "無"
        Me._groundExpNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_groundExpThereRadioButton
        '
        Me._groundExpThereRadioButton.AutoSize = True
        Me._groundExpThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._groundExpThereRadioButton.Name = "_groundExpThereRadioButton"
        Me._groundExpThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._groundExpThereRadioButton.TabIndex = 4
        Me._groundExpThereRadioButton.TabStop = True
        Me._groundExpThereRadioButton.Text = "有"
        Me._groundExpThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "地盤調査"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 119)
        Me.Label3.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "備　　考："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "情報の有無："
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me._baseWorksMaterialNoneCheckBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksMaterialThereCheckBox)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me._baseWorksNameTextBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksTimeTextBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksRemarksTextBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksContentsTextBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksPlanTextBox)
        Me.GroupBox6.Controls.Add(Me._baseWorksUnKnownRadioButton)
        Me.GroupBox6.Controls.Add(Me._baseWorksNoneRadioButton)
        Me.GroupBox6.Controls.Add(Me._baseWorksThereRadioButton)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Location = New System.Drawing.Point(14, 1706)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(665, 202)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "液状化に関連して行う住宅基礎等に関する工事の記録・計画"
        '
        '_baseWorksMaterialNoneCheckBox
        '
        Me._baseWorksMaterialNoneCheckBox.AutoSize = True
        Me._baseWorksMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 146)
        Me._baseWorksMaterialNoneCheckBox.Name = "_baseWorksMaterialNoneCheckBox"
        Me._baseWorksMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._baseWorksMaterialNoneCheckBox.TabIndex = 17
        Me._baseWorksMaterialNoneCheckBox.Text = "添付資料なし"
        Me._baseWorksMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_baseWorksMaterialThereCheckBox
        '
        Me._baseWorksMaterialThereCheckBox.AutoSize = True
        Me._baseWorksMaterialThereCheckBox.Location = New System.Drawing.Point(148, 146)
        Me._baseWorksMaterialThereCheckBox.Name = "_baseWorksMaterialThereCheckBox"
        Me._baseWorksMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._baseWorksMaterialThereCheckBox.TabIndex = 16
        Me._baseWorksMaterialThereCheckBox.Text = "添付資料あり"
        Me._baseWorksMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(31, 147)
        Me.Label31.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 12)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "備　　考："
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(31, 124)
        Me.Label32.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "工事内容："
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(31, 99)
        Me.Label33.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 12)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "施工時期："
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(31, 74)
        Me.Label34.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 12)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "工法名称："
        '
        '_baseWorksNameTextBox
        '
        Me._baseWorksNameTextBox.Location = New System.Drawing.Point(148, 71)
        Me._baseWorksNameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._baseWorksNameTextBox.Name = "_baseWorksNameTextBox"
        Me._baseWorksNameTextBox.Size = New System.Drawing.Size(506, 19)
        Me._baseWorksNameTextBox.TabIndex = 10
        '
        '_baseWorksTimeTextBox
        '
        Me._baseWorksTimeTextBox.Location = New System.Drawing.Point(148, 96)
        Me._baseWorksTimeTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._baseWorksTimeTextBox.Name = "_baseWorksTimeTextBox"
        Me._baseWorksTimeTextBox.Size = New System.Drawing.Size(506, 19)
        Me._baseWorksTimeTextBox.TabIndex = 11
        '
        '_baseWorksRemarksTextBox
        '
        Me._baseWorksRemarksTextBox.Location = New System.Drawing.Point(148, 165)
        Me._baseWorksRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._baseWorksRemarksTextBox.Multiline = True
        Me._baseWorksRemarksTextBox.Name = "_baseWorksRemarksTextBox"
        Me._baseWorksRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._baseWorksRemarksTextBox.TabIndex = 13
        '
        '_baseWorksContentsTextBox
        '
        Me._baseWorksContentsTextBox.Location = New System.Drawing.Point(148, 121)
        Me._baseWorksContentsTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._baseWorksContentsTextBox.Name = "_baseWorksContentsTextBox"
        Me._baseWorksContentsTextBox.Size = New System.Drawing.Size(506, 19)
        Me._baseWorksContentsTextBox.TabIndex = 12
        '
        '_baseWorksPlanTextBox
        '
        Me._baseWorksPlanTextBox.Location = New System.Drawing.Point(148, 46)
        Me._baseWorksPlanTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._baseWorksPlanTextBox.Name = "_baseWorksPlanTextBox"
        Me._baseWorksPlanTextBox.Size = New System.Drawing.Size(506, 19)
        Me._baseWorksPlanTextBox.TabIndex = 9
        '
        '_baseWorksUnKnownRadioButton
        '
        Me._baseWorksUnKnownRadioButton.AutoSize = True
        Me._baseWorksUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._baseWorksUnKnownRadioButton.Name = "_baseWorksUnKnownRadioButton"
        Me._baseWorksUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._baseWorksUnKnownRadioButton.TabIndex = 8
        Me._baseWorksUnKnownRadioButton.TabStop = True
        Me._baseWorksUnKnownRadioButton.Text = "未定"
        Me._baseWorksUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_baseWorksNoneRadioButton
        '
        Me._baseWorksNoneRadioButton.AutoSize = True
        Me._baseWorksNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._baseWorksNoneRadioButton.Name = "_baseWorksNoneRadioButton"
        Me._baseWorksNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._baseWorksNoneRadioButton.TabIndex = 7
        Me._baseWorksNoneRadioButton.TabStop = True
        Me._baseWorksNoneRadioButton.Text = "無"
        Me._baseWorksNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_baseWorksThereRadioButton
        '
        Me._baseWorksThereRadioButton.AutoSize = True
        Me._baseWorksThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._baseWorksThereRadioButton.Name = "_baseWorksThereRadioButton"
        Me._baseWorksThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._baseWorksThereRadioButton.TabIndex = 6
        Me._baseWorksThereRadioButton.TabStop = True
        Me._baseWorksThereRadioButton.Text = "有"
        Me._baseWorksThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(31, 49)
        Me.Label36.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "工法分類："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(31, 24)
        Me.Label37.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(69, 12)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "情報の有無："
        '
        '_headerLabel3
        '
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 1681)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(649, 18)
        Me._headerLabel3.TabIndex = 13
        Me._headerLabel3.Text = "（ハ）　液状化に関する当該住宅基礎等における工事の情報"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._otherWorksMaterialNoneCheckBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksMaterialThereCheckBox)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me._otherWorksNameTextBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksTimeTextBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksRemarksTextBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksContentsTextBox)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me._otherWorksreportNoneCheckBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksReportThereCheckBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksPlanTextBox)
        Me.GroupBox5.Controls.Add(Me._otherWorksUnKnownRadioButton)
        Me.GroupBox5.Controls.Add(Me._otherWorksNoneRadioButton)
        Me.GroupBox5.Controls.Add(Me._otherWorksThereRadioButton)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 1446)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(665, 225)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "その他地盤に関する工事の記録・計画"
        '
        '_otherWorksMaterialNoneCheckBox
        '
        Me._otherWorksMaterialNoneCheckBox.AutoSize = True
        Me._otherWorksMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 168)
        Me._otherWorksMaterialNoneCheckBox.Name = "_otherWorksMaterialNoneCheckBox"
        Me._otherWorksMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._otherWorksMaterialNoneCheckBox.TabIndex = 18
        Me._otherWorksMaterialNoneCheckBox.Text = "添付資料なし"
        Me._otherWorksMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_otherWorksMaterialThereCheckBox
        '
        Me._otherWorksMaterialThereCheckBox.AutoSize = True
        Me._otherWorksMaterialThereCheckBox.Location = New System.Drawing.Point(148, 168)
        Me._otherWorksMaterialThereCheckBox.Name = "_otherWorksMaterialThereCheckBox"
        Me._otherWorksMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._otherWorksMaterialThereCheckBox.TabIndex = 17
        Me._otherWorksMaterialThereCheckBox.Text = "添付資料あり"
        Me._otherWorksMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(31, 169)
        Me.Label23.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 12)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "備　　考："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(31, 124)
        Me.Label24.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "工事内容："
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(31, 99)
        Me.Label25.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "施工時期："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(31, 74)
        Me.Label26.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "工法名称："
        '
        '_otherWorksNameTextBox
        '
        Me._otherWorksNameTextBox.Location = New System.Drawing.Point(148, 71)
        Me._otherWorksNameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherWorksNameTextBox.Name = "_otherWorksNameTextBox"
        Me._otherWorksNameTextBox.Size = New System.Drawing.Size(506, 19)
        Me._otherWorksNameTextBox.TabIndex = 11
        '
        '_otherWorksTimeTextBox
        '
        Me._otherWorksTimeTextBox.Location = New System.Drawing.Point(148, 96)
        Me._otherWorksTimeTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherWorksTimeTextBox.Name = "_otherWorksTimeTextBox"
        Me._otherWorksTimeTextBox.Size = New System.Drawing.Size(506, 19)
        Me._otherWorksTimeTextBox.TabIndex = 12
        '
        '_otherWorksRemarksTextBox
        '
        Me._otherWorksRemarksTextBox.Location = New System.Drawing.Point(148, 188)
        Me._otherWorksRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherWorksRemarksTextBox.Multiline = True
        Me._otherWorksRemarksTextBox.Name = "_otherWorksRemarksTextBox"
        Me._otherWorksRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._otherWorksRemarksTextBox.TabIndex = 16
        '
        '_otherWorksContentsTextBox
        '
        Me._otherWorksContentsTextBox.Location = New System.Drawing.Point(148, 121)
        Me._otherWorksContentsTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherWorksContentsTextBox.Name = "_otherWorksContentsTextBox"
        Me._otherWorksContentsTextBox.Size = New System.Drawing.Size(506, 19)
        Me._otherWorksContentsTextBox.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(31, 147)
        Me.Label27.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 12)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "工事報告書："
        '
        '_otherWorksreportNoneCheckBox
        '
        Me._otherWorksreportNoneCheckBox.AutoSize = True
        Me._otherWorksreportNoneCheckBox.Location = New System.Drawing.Point(198, 146)
        Me._otherWorksreportNoneCheckBox.Name = "_otherWorksreportNoneCheckBox"
        Me._otherWorksreportNoneCheckBox.Size = New System.Drawing.Size(43, 16)
        Me._otherWorksreportNoneCheckBox.TabIndex = 15
        Me._otherWorksreportNoneCheckBox.Text = "なし"
        Me._otherWorksreportNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_otherWorksReportThereCheckBox
        '
        Me._otherWorksReportThereCheckBox.AutoSize = True
        Me._otherWorksReportThereCheckBox.Location = New System.Drawing.Point(148, 146)
        Me._otherWorksReportThereCheckBox.Name = "_otherWorksReportThereCheckBox"
        Me._otherWorksReportThereCheckBox.Size = New System.Drawing.Size(42, 16)
        Me._otherWorksReportThereCheckBox.TabIndex = 14
        Me._otherWorksReportThereCheckBox.Text = "あり"
        Me._otherWorksReportThereCheckBox.UseVisualStyleBackColor = True
        '
        '_otherWorksPlanTextBox
        '
        Me._otherWorksPlanTextBox.Location = New System.Drawing.Point(148, 46)
        Me._otherWorksPlanTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._otherWorksPlanTextBox.Name = "_otherWorksPlanTextBox"
        Me._otherWorksPlanTextBox.Size = New System.Drawing.Size(506, 19)
        Me._otherWorksPlanTextBox.TabIndex = 10
        '
        '_otherWorksUnKnownRadioButton
        '
        Me._otherWorksUnKnownRadioButton.AutoSize = True
        Me._otherWorksUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._otherWorksUnKnownRadioButton.Name = "_otherWorksUnKnownRadioButton"
        Me._otherWorksUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._otherWorksUnKnownRadioButton.TabIndex = 9
        Me._otherWorksUnKnownRadioButton.TabStop = True
        Me._otherWorksUnKnownRadioButton.Text = "不明"
        Me._otherWorksUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_otherWorksNoneRadioButton
        '
        Me._otherWorksNoneRadioButton.AutoSize = True
        Me._otherWorksNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._otherWorksNoneRadioButton.Name = "_otherWorksNoneRadioButton"
        Me._otherWorksNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._otherWorksNoneRadioButton.TabIndex = 8
        Me._otherWorksNoneRadioButton.TabStop = True
        Me._otherWorksNoneRadioButton.Text = "無"
        Me._otherWorksNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_otherWorksThereRadioButton
        '
        Me._otherWorksThereRadioButton.AutoSize = True
        Me._otherWorksThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._otherWorksThereRadioButton.Name = "_otherWorksThereRadioButton"
        Me._otherWorksThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._otherWorksThereRadioButton.TabIndex = 7
        Me._otherWorksThereRadioButton.TabStop = True
        Me._otherWorksThereRadioButton.Text = "有"
        Me._otherWorksThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(31, 49)
        Me.Label28.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "工法分類："
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(31, 24)
        Me.Label29.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 12)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "情報の有無："
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._relatedWorksMaterialNoneCheckBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksMaterialThereCheckBox)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me._relatedWorksNameTextBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksTimeTextBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksRemarksTextBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksContentsTextBox)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me._relatedWorksReportNoneCheckBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksReportThereCheckBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksPlanTextBox)
        Me.GroupBox3.Controls.Add(Me._relatedWorksUnKnownRadioButton)
        Me.GroupBox3.Controls.Add(Me._relatedWorksNoneRadioButton)
        Me.GroupBox3.Controls.Add(Me._relatedWorksThereRadioButton)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 1216)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(665, 224)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "液状化に関連して行う地盤に関する工事の記録・計画"
        '
        '_relatedWorksMaterialNoneCheckBox
        '
        Me._relatedWorksMaterialNoneCheckBox.AutoSize = True
        Me._relatedWorksMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 168)
        Me._relatedWorksMaterialNoneCheckBox.Name = "_relatedWorksMaterialNoneCheckBox"
        Me._relatedWorksMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._relatedWorksMaterialNoneCheckBox.TabIndex = 18
        Me._relatedWorksMaterialNoneCheckBox.Text = "添付資料なし"
        Me._relatedWorksMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_relatedWorksMaterialThereCheckBox
        '
        Me._relatedWorksMaterialThereCheckBox.AutoSize = True
        Me._relatedWorksMaterialThereCheckBox.Location = New System.Drawing.Point(148, 168)
        Me._relatedWorksMaterialThereCheckBox.Name = "_relatedWorksMaterialThereCheckBox"
        Me._relatedWorksMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._relatedWorksMaterialThereCheckBox.TabIndex = 17
        Me._relatedWorksMaterialThereCheckBox.Text = "添付資料あり"
        Me._relatedWorksMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(31, 169)
        Me.Label22.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 12)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "備　　考："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(31, 124)
        Me.Label21.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 12)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "工事内容："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(31, 99)
        Me.Label20.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "施工時期："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(31, 74)
        Me.Label19.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "工法名称："
        '
        '_relatedWorksNameTextBox
        '
        Me._relatedWorksNameTextBox.Location = New System.Drawing.Point(148, 71)
        Me._relatedWorksNameTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._relatedWorksNameTextBox.Name = "_relatedWorksNameTextBox"
        Me._relatedWorksNameTextBox.Size = New System.Drawing.Size(506, 19)
        Me._relatedWorksNameTextBox.TabIndex = 11
        '
        '_relatedWorksTimeTextBox
        '
        Me._relatedWorksTimeTextBox.Location = New System.Drawing.Point(148, 96)
        Me._relatedWorksTimeTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._relatedWorksTimeTextBox.Name = "_relatedWorksTimeTextBox"
        Me._relatedWorksTimeTextBox.Size = New System.Drawing.Size(506, 19)
        Me._relatedWorksTimeTextBox.TabIndex = 12
        '
        '_relatedWorksRemarksTextBox
        '
        Me._relatedWorksRemarksTextBox.Location = New System.Drawing.Point(148, 187)
        Me._relatedWorksRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._relatedWorksRemarksTextBox.Multiline = True
        Me._relatedWorksRemarksTextBox.Name = "_relatedWorksRemarksTextBox"
        Me._relatedWorksRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._relatedWorksRemarksTextBox.TabIndex = 16
        '
        '_relatedWorksContentsTextBox
        '
        Me._relatedWorksContentsTextBox.Location = New System.Drawing.Point(148, 121)
        Me._relatedWorksContentsTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._relatedWorksContentsTextBox.Name = "_relatedWorksContentsTextBox"
        Me._relatedWorksContentsTextBox.Size = New System.Drawing.Size(506, 19)
        Me._relatedWorksContentsTextBox.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(31, 147)
        Me.Label16.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "工事報告書："
        '
        '_relatedWorksReportNoneCheckBox
        '
        Me._relatedWorksReportNoneCheckBox.AutoSize = True
        Me._relatedWorksReportNoneCheckBox.Location = New System.Drawing.Point(198, 146)
        Me._relatedWorksReportNoneCheckBox.Name = "_relatedWorksReportNoneCheckBox"
        Me._relatedWorksReportNoneCheckBox.Size = New System.Drawing.Size(43, 16)
        Me._relatedWorksReportNoneCheckBox.TabIndex = 15
        Me._relatedWorksReportNoneCheckBox.Text = "なし"
        Me._relatedWorksReportNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_relatedWorksReportThereCheckBox
        '
        Me._relatedWorksReportThereCheckBox.AutoSize = True
        Me._relatedWorksReportThereCheckBox.Location = New System.Drawing.Point(148, 146)
        Me._relatedWorksReportThereCheckBox.Name = "_relatedWorksReportThereCheckBox"
        Me._relatedWorksReportThereCheckBox.Size = New System.Drawing.Size(42, 16)
        Me._relatedWorksReportThereCheckBox.TabIndex = 14
        Me._relatedWorksReportThereCheckBox.Text = "あり"
        Me._relatedWorksReportThereCheckBox.UseVisualStyleBackColor = True
        '
        '_relatedWorksPlanTextBox
        '
        Me._relatedWorksPlanTextBox.Location = New System.Drawing.Point(148, 46)
        Me._relatedWorksPlanTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._relatedWorksPlanTextBox.Name = "_relatedWorksPlanTextBox"
        Me._relatedWorksPlanTextBox.Size = New System.Drawing.Size(506, 19)
        Me._relatedWorksPlanTextBox.TabIndex = 10
        '
        '_relatedWorksUnKnownRadioButton
        '
        Me._relatedWorksUnKnownRadioButton.AutoSize = True
        Me._relatedWorksUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._relatedWorksUnKnownRadioButton.Name = "_relatedWorksUnKnownRadioButton"
        Me._relatedWorksUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._relatedWorksUnKnownRadioButton.TabIndex = 9
        Me._relatedWorksUnKnownRadioButton.TabStop = True
        Me._relatedWorksUnKnownRadioButton.Text = "不明"
        Me._relatedWorksUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_relatedWorksNoneRadioButton
        '
        Me._relatedWorksNoneRadioButton.AutoSize = True
        Me._relatedWorksNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._relatedWorksNoneRadioButton.Name = "_relatedWorksNoneRadioButton"
        Me._relatedWorksNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._relatedWorksNoneRadioButton.TabIndex = 8
        Me._relatedWorksNoneRadioButton.TabStop = True
        Me._relatedWorksNoneRadioButton.Text = "無"
        Me._relatedWorksNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_relatedWorksThereRadioButton
        '
        Me._relatedWorksThereRadioButton.AutoSize = True
        Me._relatedWorksThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._relatedWorksThereRadioButton.Name = "_relatedWorksThereRadioButton"
        Me._relatedWorksThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._relatedWorksThereRadioButton.TabIndex = 7
        Me._relatedWorksThereRadioButton.TabStop = True
        Me._relatedWorksThereRadioButton.Text = "有"
        Me._relatedWorksThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(31, 49)
        Me.Label17.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "工法分類："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(31, 24)
        Me.Label18.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "情報の有無："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._residentialLotsMaterialNoneCheckBox)
        Me.GroupBox2.Controls.Add(Me._residentialLotsMaterialThereCheckBox)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me._sitePreparationNoneCheckBox)
        Me.GroupBox2.Controls.Add(Me._sitePreparationThereCheckBox)
        Me.GroupBox2.Controls.Add(Me._residentialLotsRemarksTextBox)
        Me.GroupBox2.Controls.Add(Me._residentialLotsUnKnownRadioButton)
        Me.GroupBox2.Controls.Add(Me._residentialLotsNoneRadioButton)
        Me.GroupBox2.Controls.Add(Me._residentialLotsThereRadioButton)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 1084)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(665, 126)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "宅地造成工事の記録"
        '
        '_residentialLotsMaterialNoneCheckBox
        '
        Me._residentialLotsMaterialNoneCheckBox.AutoSize = True
        Me._residentialLotsMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 69)
        Me._residentialLotsMaterialNoneCheckBox.Name = "_residentialLotsMaterialNoneCheckBox"
        Me._residentialLotsMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._residentialLotsMaterialNoneCheckBox.TabIndex = 17
        Me._residentialLotsMaterialNoneCheckBox.Text = "添付資料なし"
        Me._residentialLotsMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_residentialLotsMaterialThereCheckBox
        '
        Me._residentialLotsMaterialThereCheckBox.AutoSize = True
        Me._residentialLotsMaterialThereCheckBox.Location = New System.Drawing.Point(148, 69)
        Me._residentialLotsMaterialThereCheckBox.Name = "_residentialLotsMaterialThereCheckBox"
        Me._residentialLotsMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._residentialLotsMaterialThereCheckBox.TabIndex = 16
        Me._residentialLotsMaterialThereCheckBox.Text = "添付資料あり"
        Me._residentialLotsMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 47)
        Me.Label8.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "造製図面："
        '
        '_sitePreparationNoneCheckBox
        '
        Me._sitePreparationNoneCheckBox.AutoSize = True
        Me._sitePreparationNoneCheckBox.Location = New System.Drawing.Point(198, 46)
        Me._sitePreparationNoneCheckBox.Name = "_sitePreparationNoneCheckBox"
        Me._sitePreparationNoneCheckBox.Size = New System.Drawing.Size(43, 16)
        Me._sitePreparationNoneCheckBox.TabIndex = 7
        Me._sitePreparationNoneCheckBox.Text = "なし"
        Me._sitePreparationNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_sitePreparationThereCheckBox
        '
        Me._sitePreparationThereCheckBox.AutoSize = True
        Me._sitePreparationThereCheckBox.Location = New System.Drawing.Point(148, 46)
        Me._sitePreparationThereCheckBox.Name = "_sitePreparationThereCheckBox"
        Me._sitePreparationThereCheckBox.Size = New System.Drawing.Size(42, 16)
        Me._sitePreparationThereCheckBox.TabIndex = 6
        Me._sitePreparationThereCheckBox.Text = "あり"
        Me._sitePreparationThereCheckBox.UseVisualStyleBackColor = True
        '
        '_residentialLotsRemarksTextBox
        '
        Me._residentialLotsRemarksTextBox.Location = New System.Drawing.Point(148, 89)
        Me._residentialLotsRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._residentialLotsRemarksTextBox.Multiline = True
        Me._residentialLotsRemarksTextBox.Name = "_residentialLotsRemarksTextBox"
        Me._residentialLotsRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._residentialLotsRemarksTextBox.TabIndex = 8
        '
        '_residentialLotsUnKnownRadioButton
        '
        Me._residentialLotsUnKnownRadioButton.AutoSize = True
        Me._residentialLotsUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._residentialLotsUnKnownRadioButton.Name = "_residentialLotsUnKnownRadioButton"
        Me._residentialLotsUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._residentialLotsUnKnownRadioButton.TabIndex = 5
        Me._residentialLotsUnKnownRadioButton.TabStop = True
        Me._residentialLotsUnKnownRadioButton.Text = "不明"
        Me._residentialLotsUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_residentialLotsNoneRadioButton
        '
        Me._residentialLotsNoneRadioButton.AutoSize = True
        Me._residentialLotsNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._residentialLotsNoneRadioButton.Name = "_residentialLotsNoneRadioButton"
        Me._residentialLotsNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._residentialLotsNoneRadioButton.TabIndex = 4
        Me._residentialLotsNoneRadioButton.TabStop = True
        Me._residentialLotsNoneRadioButton.Text = "無"
        Me._residentialLotsNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_residentialLotsThereRadioButton
        '
        Me._residentialLotsThereRadioButton.AutoSize = True
        Me._residentialLotsThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._residentialLotsThereRadioButton.Name = "_residentialLotsThereRadioButton"
        Me._residentialLotsThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._residentialLotsThereRadioButton.TabIndex = 3
        Me._residentialLotsThereRadioButton.TabStop = True
        Me._residentialLotsThereRadioButton.Text = "有"
        Me._residentialLotsThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(31, 70)
        Me.Label13.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "備　　考："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(31, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "情報の有無："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._liquefyIndexMaterialNoneCheckBox)
        Me.GroupBox1.Controls.Add(Me._liquefyIndexMaterialThereCheckBox)
        Me.GroupBox1.Controls.Add(Me._liquefyIndexTextBox)
        Me.GroupBox1.Controls.Add(Me._liquefyIndexNoneRadioButton)
        Me.GroupBox1.Controls.Add(Me._liquefyIndexThereRadioButton)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 952)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(665, 126)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "地盤調査から得た液状化に関する指標"
        '
        '_liquefyIndexMaterialNoneCheckBox
        '
        Me._liquefyIndexMaterialNoneCheckBox.AutoSize = True
        Me._liquefyIndexMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 44)
        Me._liquefyIndexMaterialNoneCheckBox.Name = "_liquefyIndexMaterialNoneCheckBox"
        Me._liquefyIndexMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._liquefyIndexMaterialNoneCheckBox.TabIndex = 17
        Me._liquefyIndexMaterialNoneCheckBox.Text = "添付資料なし"
        Me._liquefyIndexMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_liquefyIndexMaterialThereCheckBox
        '
        Me._liquefyIndexMaterialThereCheckBox.AutoSize = True
        Me._liquefyIndexMaterialThereCheckBox.Location = New System.Drawing.Point(148, 44)
        Me._liquefyIndexMaterialThereCheckBox.Name = "_liquefyIndexMaterialThereCheckBox"
        Me._liquefyIndexMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._liquefyIndexMaterialThereCheckBox.TabIndex = 16
        Me._liquefyIndexMaterialThereCheckBox.Text = "添付資料あり"
        Me._liquefyIndexMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        '_liquefyIndexTextBox
        '
        Me._liquefyIndexTextBox.Location = New System.Drawing.Point(148, 63)
        Me._liquefyIndexTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._liquefyIndexTextBox.Multiline = True
        Me._liquefyIndexTextBox.Name = "_liquefyIndexTextBox"
        Me._liquefyIndexTextBox.Size = New System.Drawing.Size(506, 57)
        Me._liquefyIndexTextBox.TabIndex = 4
        '
        '_liquefyIndexNoneRadioButton
        '
        Me._liquefyIndexNoneRadioButton.AutoSize = True
        Me._liquefyIndexNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._liquefyIndexNoneRadioButton.Name = "_liquefyIndexNoneRadioButton"
        Me._liquefyIndexNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._liquefyIndexNoneRadioButton.TabIndex = 3
        Me._liquefyIndexNoneRadioButton.TabStop = True
        Me._liquefyIndexNoneRadioButton.Text = "無"
        Me._liquefyIndexNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_liquefyIndexThereRadioButton
        '
        Me._liquefyIndexThereRadioButton.AutoSize = True
        Me._liquefyIndexThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._liquefyIndexThereRadioButton.Name = "_liquefyIndexThereRadioButton"
        Me._liquefyIndexThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._liquefyIndexThereRadioButton.TabIndex = 2
        Me._liquefyIndexThereRadioButton.TabStop = True
        Me._liquefyIndexThereRadioButton.Text = "有"
        Me._liquefyIndexThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(31, 45)
        Me.Label12.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "指標・備考："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(31, 24)
        Me.Label14.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 12)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "情報の有無："
        '
        '_waterLevelGroupBox
        '
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelMaterialNoneCheckBox)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelMaterialThereCheckBox)
        Me._waterLevelGroupBox.Controls.Add(Me.Label7)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelMesMethodTextBox)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelRemarksTextBox)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelTextBox)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelUnKnownRadioButton)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelNoneRadioButton)
        Me._waterLevelGroupBox.Controls.Add(Me._waterLevelThereRadioButton)
        Me._waterLevelGroupBox.Controls.Add(Me.Label9)
        Me._waterLevelGroupBox.Controls.Add(Me.Label10)
        Me._waterLevelGroupBox.Controls.Add(Me.Label11)
        Me._waterLevelGroupBox.Location = New System.Drawing.Point(15, 794)
        Me._waterLevelGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me._waterLevelGroupBox.Name = "_waterLevelGroupBox"
        Me._waterLevelGroupBox.Size = New System.Drawing.Size(665, 152)
        Me._waterLevelGroupBox.TabIndex = 8
        Me._waterLevelGroupBox.TabStop = False
        Me._waterLevelGroupBox.Text = "地下水位の情報"
        '
        '_waterLevelMaterialNoneCheckBox
        '
        Me._waterLevelMaterialNoneCheckBox.AutoSize = True
        Me._waterLevelMaterialNoneCheckBox.Location = New System.Drawing.Point(248, 97)
        Me._waterLevelMaterialNoneCheckBox.Name = "_waterLevelMaterialNoneCheckBox"
        Me._waterLevelMaterialNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._waterLevelMaterialNoneCheckBox.TabIndex = 17
        Me._waterLevelMaterialNoneCheckBox.Text = "添付資料なし"
        Me._waterLevelMaterialNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_waterLevelMaterialThereCheckBox
        '
        Me._waterLevelMaterialThereCheckBox.AutoSize = True
        Me._waterLevelMaterialThereCheckBox.Location = New System.Drawing.Point(148, 97)
        Me._waterLevelMaterialThereCheckBox.Name = "_waterLevelMaterialThereCheckBox"
        Me._waterLevelMaterialThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._waterLevelMaterialThereCheckBox.TabIndex = 16
        Me._waterLevelMaterialThereCheckBox.Text = "添付資料あり"
        Me._waterLevelMaterialThereCheckBox.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 73)
        Me.Label7.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "測定方法："
        '
        '_waterLevelMesMethodTextBox
        '
        Me._waterLevelMesMethodTextBox.Location = New System.Drawing.Point(148, 70)
        Me._waterLevelMesMethodTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._waterLevelMesMethodTextBox.Name = "_waterLevelMesMethodTextBox"
        Me._waterLevelMesMethodTextBox.Size = New System.Drawing.Size(506, 19)
        Me._waterLevelMesMethodTextBox.TabIndex = 8
        '
        '_waterLevelRemarksTextBox
        '
        Me._waterLevelRemarksTextBox.Location = New System.Drawing.Point(148, 115)
        Me._waterLevelRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._waterLevelRemarksTextBox.Multiline = True
        Me._waterLevelRemarksTextBox.Name = "_waterLevelRemarksTextBox"
        Me._waterLevelRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._waterLevelRemarksTextBox.TabIndex = 9
        '
        '_waterLevelTextBox
        '
        Me._waterLevelTextBox.Location = New System.Drawing.Point(148, 45)
        Me._waterLevelTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._waterLevelTextBox.Name = "_waterLevelTextBox"
        Me._waterLevelTextBox.Size = New System.Drawing.Size(506, 19)
        Me._waterLevelTextBox.TabIndex = 7
        '
        '_waterLevelUnKnownRadioButton
        '
        Me._waterLevelUnKnownRadioButton.AutoSize = True
        Me._waterLevelUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._waterLevelUnKnownRadioButton.Name = "_waterLevelUnKnownRadioButton"
        Me._waterLevelUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._waterLevelUnKnownRadioButton.TabIndex = 6
        Me._waterLevelUnKnownRadioButton.TabStop = True
        Me._waterLevelUnKnownRadioButton.Text = "不明"
        Me._waterLevelUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_waterLevelNoneRadioButton
        '
        Me._waterLevelNoneRadioButton.AutoSize = True
        Me._waterLevelNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._waterLevelNoneRadioButton.Name = "_waterLevelNoneRadioButton"
        Me._waterLevelNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._waterLevelNoneRadioButton.TabIndex = 5
        Me._waterLevelNoneRadioButton.TabStop = True
        Me._waterLevelNoneRadioButton.Text = "無"
        Me._waterLevelNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_waterLevelThereRadioButton
        '
        Me._waterLevelThereRadioButton.AutoSize = True
        Me._waterLevelThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._waterLevelThereRadioButton.Name = "_waterLevelThereRadioButton"
        Me._waterLevelThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._waterLevelThereRadioButton.TabIndex = 4
        Me._waterLevelThereRadioButton.TabStop = True
        Me._waterLevelThereRadioButton.Text = "有"
        Me._waterLevelThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 48)
        Me.Label9.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "地下水位："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(31, 98)
        Me.Label10.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 12)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "備　　考："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(31, 24)
        Me.Label11.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "情報の有無："
        '
        '_liquefyHistoryGroupBox
        '
        Me._liquefyHistoryGroupBox.Controls.Add(Me._notHaveHistoryCheckBox)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._haveHistoryCheckBox)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyMaterialsNoneCheckBox)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyMaterialsThereCheckBox)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._histroryRemarksTextBox)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyUnKnownRadioButton)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyNoneRadioButton)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyThereRadioButton)
        Me._liquefyHistoryGroupBox.Controls.Add(Me.Label1)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyInfoSourceLabel)
        Me._liquefyHistoryGroupBox.Controls.Add(Me._historyPresenceLabel)
        Me._liquefyHistoryGroupBox.Location = New System.Drawing.Point(15, 183)
        Me._liquefyHistoryGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 10, 3)
        Me._liquefyHistoryGroupBox.Name = "_liquefyHistoryGroupBox"
        Me._liquefyHistoryGroupBox.Size = New System.Drawing.Size(665, 135)
        Me._liquefyHistoryGroupBox.TabIndex = 3
        Me._liquefyHistoryGroupBox.TabStop = False
        Me._liquefyHistoryGroupBox.Text = "液状化履歴に関する情報"
        '
        '_notHaveHistoryCheckBox
        '
        Me._notHaveHistoryCheckBox.AutoSize = True
        Me._notHaveHistoryCheckBox.Location = New System.Drawing.Point(198, 52)
        Me._notHaveHistoryCheckBox.Name = "_notHaveHistoryCheckBox"
        Me._notHaveHistoryCheckBox.Size = New System.Drawing.Size(43, 16)
        Me._notHaveHistoryCheckBox.TabIndex = 7
        Me._notHaveHistoryCheckBox.Text = "なし"
        Me._notHaveHistoryCheckBox.UseVisualStyleBackColor = True
        '
        '_haveHistoryCheckBox
        '
        Me._haveHistoryCheckBox.AutoSize = True
        Me._haveHistoryCheckBox.Location = New System.Drawing.Point(148, 52)
        Me._haveHistoryCheckBox.Name = "_haveHistoryCheckBox"
        Me._haveHistoryCheckBox.Size = New System.Drawing.Size(42, 16)
        Me._haveHistoryCheckBox.TabIndex = 6
        Me._haveHistoryCheckBox.Text = "あり"
        Me._haveHistoryCheckBox.UseVisualStyleBackColor = True
        '
        '_historyMaterialsNoneCheckBox
        '
        Me._historyMaterialsNoneCheckBox.AutoSize = True
        Me._historyMaterialsNoneCheckBox.Location = New System.Drawing.Point(248, 81)
        Me._historyMaterialsNoneCheckBox.Name = "_historyMaterialsNoneCheckBox"
        Me._historyMaterialsNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._historyMaterialsNoneCheckBox.TabIndex = 9
        Me._historyMaterialsNoneCheckBox.Text = "添付資料なし"
        Me._historyMaterialsNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_historyMaterialsThereCheckBox
        '
        Me._historyMaterialsThereCheckBox.AutoSize = True
        Me._historyMaterialsThereCheckBox.Location = New System.Drawing.Point(148, 80)
        Me._historyMaterialsThereCheckBox.Name = "_historyMaterialsThereCheckBox"
        Me._historyMaterialsThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._historyMaterialsThereCheckBox.TabIndex = 8
        Me._historyMaterialsThereCheckBox.Text = "添付資料あり"
        Me._historyMaterialsThereCheckBox.UseVisualStyleBackColor = True
        '
        '_histroryRemarksTextBox
        '
        Me._histroryRemarksTextBox.Location = New System.Drawing.Point(148, 98)
        Me._histroryRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._histroryRemarksTextBox.Multiline = True
        Me._histroryRemarksTextBox.Name = "_histroryRemarksTextBox"
        Me._histroryRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._histroryRemarksTextBox.TabIndex = 10
        '
        '_historyUnKnownRadioButton
        '
        Me._historyUnKnownRadioButton.AutoSize = True
        Me._historyUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._historyUnKnownRadioButton.Name = "_historyUnKnownRadioButton"
        Me._historyUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._historyUnKnownRadioButton.TabIndex = 5
        Me._historyUnKnownRadioButton.TabStop = True
        Me._historyUnKnownRadioButton.Text = "不明"
        Me._historyUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_historyNoneRadioButton
        '
        Me._historyNoneRadioButton.AutoSize = True
        Me._historyNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._historyNoneRadioButton.Name = "_historyNoneRadioButton"
        Me._historyNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._historyNoneRadioButton.TabIndex = 4
        Me._historyNoneRadioButton.TabStop = True
        Me._historyNoneRadioButton.Text = "無"
        Me._historyNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_historyThereRadioButton
        '
        Me._historyThereRadioButton.AutoSize = True
        Me._historyThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._historyThereRadioButton.Name = "_historyThereRadioButton"
        Me._historyThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._historyThereRadioButton.TabIndex = 3
        Me._historyThereRadioButton.TabStop = True
        Me._historyThereRadioButton.Text = "有"
        Me._historyThereRadioButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 47)
        Me.Label1.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "住宅敷地周辺の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "液状化履歴："
        '
        '_historyInfoSourceLabel
        '
        Me._historyInfoSourceLabel.AutoSize = True
        Me._historyInfoSourceLabel.Location = New System.Drawing.Point(31, 82)
        Me._historyInfoSourceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._historyInfoSourceLabel.Name = "_historyInfoSourceLabel"
        Me._historyInfoSourceLabel.Size = New System.Drawing.Size(65, 12)
        Me._historyInfoSourceLabel.TabIndex = 2
        Me._historyInfoSourceLabel.Text = "備考・出典："
        '
        '_historyPresenceLabel
        '
        Me._historyPresenceLabel.AutoSize = True
        Me._historyPresenceLabel.Location = New System.Drawing.Point(31, 24)
        Me._historyPresenceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._historyPresenceLabel.Name = "_historyPresenceLabel"
        Me._historyPresenceLabel.Size = New System.Drawing.Size(69, 12)
        Me._historyPresenceLabel.TabIndex = 0
        Me._historyPresenceLabel.Text = "情報の有無："
        '
        '_liquefyMapGroupBox
        '
        Me._liquefyMapGroupBox.Controls.Add(Me._mapMaterialsNoneCheckBox)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapMaterialsThereCheckBox)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapRemarksTextBox)
        Me._liquefyMapGroupBox.Controls.Add(Me._liquefyInformationTextBox)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapUnKnownRadioButton)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapNoneRadioButton)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapThereRadioButton)
        Me._liquefyMapGroupBox.Controls.Add(Me._liquefyInformationLabel)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapInfoSourceLabel)
        Me._liquefyMapGroupBox.Controls.Add(Me._mapInfoPresenceLabel)
        Me._liquefyMapGroupBox.Location = New System.Drawing.Point(15, 50)
        Me._liquefyMapGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._liquefyMapGroupBox.Name = "_liquefyMapGroupBox"
        Me._liquefyMapGroupBox.Size = New System.Drawing.Size(665, 127)
        Me._liquefyMapGroupBox.TabIndex = 2
        Me._liquefyMapGroupBox.TabStop = False
        Me._liquefyMapGroupBox.Text = "液状化マップ"
        '
        '_mapMaterialsNoneCheckBox
        '
        Me._mapMaterialsNoneCheckBox.AutoSize = True
        Me._mapMaterialsNoneCheckBox.Location = New System.Drawing.Point(248, 71)
        Me._mapMaterialsNoneCheckBox.Name = "_mapMaterialsNoneCheckBox"
        Me._mapMaterialsNoneCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._mapMaterialsNoneCheckBox.TabIndex = 8
        Me._mapMaterialsNoneCheckBox.Text = "添付資料なし"
        Me._mapMaterialsNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_mapMaterialsThereCheckBox
        '
        Me._mapMaterialsThereCheckBox.AutoSize = True
        Me._mapMaterialsThereCheckBox.Location = New System.Drawing.Point(148, 71)
        Me._mapMaterialsThereCheckBox.Name = "_mapMaterialsThereCheckBox"
        Me._mapMaterialsThereCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._mapMaterialsThereCheckBox.TabIndex = 7
        Me._mapMaterialsThereCheckBox.Text = "添付資料あり"
        Me._mapMaterialsThereCheckBox.UseVisualStyleBackColor = True
        '
        '_mapRemarksTextBox
        '
        Me._mapRemarksTextBox.Location = New System.Drawing.Point(148, _textBytes_2)
        Me._mapRemarksTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._mapRemarksTextBox.Multiline = True
        Me._mapRemarksTextBox.Name = "_mapRemarksTextBox"
        Me._mapRemarksTextBox.Size = New System.Drawing.Size(506, 31)
        Me._mapRemarksTextBox.TabIndex = 9
        '
        '_liquefyInformationTextBox
        '
        Me._liquefyInformationTextBox.Location = New System.Drawing.Point(148, 45)
        Me._liquefyInformationTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._liquefyInformationTextBox.Name = "_liquefyInformationTextBox"
        Me._liquefyInformationTextBox.Size = New System.Drawing.Size(506, 19)
        Me._liquefyInformationTextBox.TabIndex = 6
        '
        '_mapUnKnownRadioButton
        '
        Me._mapUnKnownRadioButton.AutoSize = True
        Me._mapUnKnownRadioButton.Location = New System.Drawing.Point(248, 22)
        Me._mapUnKnownRadioButton.Name = "_mapUnKnownRadioButton"
        Me._mapUnKnownRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._mapUnKnownRadioButton.TabIndex = 5
        Me._mapUnKnownRadioButton.TabStop = True
        Me._mapUnKnownRadioButton.Text = "不明"
        Me._mapUnKnownRadioButton.UseVisualStyleBackColor = True
        '
        '_mapNoneRadioButton
        '
        Me._mapNoneRadioButton.AutoSize = True
        Me._mapNoneRadioButton.Location = New System.Drawing.Point(198, 22)
        Me._mapNoneRadioButton.Name = "_mapNoneRadioButton"
        Me._mapNoneRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._mapNoneRadioButton.TabIndex = 4
        Me._mapNoneRadioButton.TabStop = True
        Me._mapNoneRadioButton.Text = "無"
        Me._mapNoneRadioButton.UseVisualStyleBackColor = True
        '
        '_mapThereRadioButton
        '
        Me._mapThereRadioButton.AutoSize = True
        Me._mapThereRadioButton.Location = New System.Drawing.Point(148, 22)
        Me._mapThereRadioButton.Name = "_mapThereRadioButton"
        Me._mapThereRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._mapThereRadioButton.TabIndex = 3
        Me._mapThereRadioButton.TabStop = True
        Me._mapThereRadioButton.Text = "有"
        Me._mapThereRadioButton.UseVisualStyleBackColor = True
        '
        '_liquefyInformationLabel
        '
        Me._liquefyInformationLabel.AutoSize = True
        Me._liquefyInformationLabel.Location = New System.Drawing.Point(31, 48)
        Me._liquefyInformationLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._liquefyInformationLabel.Name = "_liquefyInformationLabel"
        Me._liquefyInformationLabel.Size = New System.Drawing.Size(111, 12)
        Me._liquefyInformationLabel.TabIndex = 1
        Me._liquefyInformationLabel.Text = "液状化に関する表記："
        '
        '_mapInfoSourceLabel
        '
        Me._mapInfoSourceLabel.AutoSize = True
        Me._mapInfoSourceLabel.Location = New System.Drawing.Point(31, 72)
        Me._mapInfoSourceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._mapInfoSourceLabel.Name = "_mapInfoSourceLabel"
        Me._mapInfoSourceLabel.Size = New System.Drawing.Size(65, 12)
        Me._mapInfoSourceLabel.TabIndex = 2
        Me._mapInfoSourceLabel.Text = "備考・出典："
        '
        '_mapInfoPresenceLabel
        '
        Me._mapInfoPresenceLabel.AutoSize = True
        Me._mapInfoPresenceLabel.Location = New System.Drawing.Point(31, 24)
        Me._mapInfoPresenceLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._mapInfoPresenceLabel.Name = "_mapInfoPresenceLabel"
        Me._mapInfoPresenceLabel.Size = New System.Drawing.Size(69, 12)
        Me._mapInfoPresenceLabel.TabIndex = 0
        Me._mapInfoPresenceLabel.Text = "情報の有無："
        '
        '_headerLabel1
        '
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 25)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(650, 18)
        Me._headerLabel1.TabIndex = 1
        Me._headerLabel1.Text = "（イ）　広域的情報"
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(690, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "地盤の液状化に関する情報提供 申出書"
        '
        'ApplicationLiquefaction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(814, 866)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "ApplicationLiquefaction"
        Me.Text = "ApplicationLiquefaction"
        Me._workAreaPanel.ResumeLayout(False)
        Me._otherHistorysGroupBox.ResumeLayout(False)
        Me._otherHistorysGroupBox.PerformLayout()
        Me._landClassificationGroupBox.ResumeLayout(False)
        Me._landClassificationGroupBox.PerformLayout()
        Me._globalMemoGroupBox.ResumeLayout(False)
        Me._globalMemoGroupBox.PerformLayout()
        Me._groundExplorationGroupBox.ResumeLayout(False)
        Me._groundExplorationGroupBox.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._waterLevelGroupBox.ResumeLayout(False)
        Me._waterLevelGroupBox.PerformLayout()
        Me._liquefyHistoryGroupBox.ResumeLayout(False)
        Me._liquefyHistoryGroupBox.PerformLayout()
        Me._liquefyMapGroupBox.ResumeLayout(False)
        Me._liquefyMapGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
