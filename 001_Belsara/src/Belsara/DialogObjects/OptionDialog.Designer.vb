Namespace Belsara.DialogObjects
Partial Class OptionDialog
    Inherits DialogBase

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dispose メソッドは、オーバーライドしてコンポーネントを破棄するために使用します。
    ''' </summary>
    ''' <param name="disposing">コンポーネントを破棄する場合は true、
    ''' それ以外で解放する場合は false を設定します。</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>オプションフォーム デザイナで必要です。</summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionDialog))
        Me._cancelButton = New System.Windows.Forms.Button()
        Me._okButton = New System.Windows.Forms.Button()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.generalTabPage = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._localAppDataPathRefButton = New System.Windows.Forms.Button()
        Me._localAppDataPathTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._excelZoomSettingsGroupBox = New System.Windows.Forms.GroupBox()
        Me._excelZoomRevisionNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me._excelZoomRivisionLabel = New System.Windows.Forms.Label()
        Me._excelZoomManualRadioButton = New System.Windows.Forms.RadioButton()
        Me._excelZoomAutoRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.clearFileAccessHistrysButton = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.currentFolderPathRefButton = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.currentFolderPathTextBox = New System.Windows.Forms.TextBox()
        Me.colorTabPage = New System.Windows.Forms.TabPage()
        Me._groupSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._defaultValueTabPage = New System.Windows.Forms.TabPage()
        Me._defaultRenewalGroupBox = New System.Windows.Forms.GroupBox()
        Me._renewalDecreaseValueTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._defaultLightEnvironmentGroupBox = New System.Windows.Forms.GroupBox()
        Me._lightDecreaseValueTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._otherSettingsTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._evaluationOrganizationNameTextBox = New System.Windows.Forms.TextBox()
        Me.startingUpdateCheckedCheckBox = New System.Windows.Forms.CheckBox()
        Me.colorImageList = New System.Windows.Forms.ImageList(Me.components)
        Me._evaluationOrganizerNumberTextBox = New System.Windows.Forms.TextBox()
        Me._evaluationOrganizerNumberLabel = New System.Windows.Forms.Label()
        Me._organizerNameLabel = New System.Windows.Forms.Label()
        Me.tabControl.SuspendLayout()
        Me.generalTabPage.SuspendLayout()
        Me._excelZoomSettingsGroupBox.SuspendLayout()
        CType(Me._excelZoomRevisionNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.colorTabPage.SuspendLayout()
        CType(Me._groupSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._defaultValueTabPage.SuspendLayout()
        Me._defaultRenewalGroupBox.SuspendLayout()
        Me._defaultLightEnvironmentGroupBox.SuspendLayout()
        Me._otherSettingsTabPage.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(398, 357)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 11
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(317, 357)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 10
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.generalTabPage)
        Me.tabControl.Controls.Add(Me.colorTabPage)
        Me.tabControl.Controls.Add(Me._defaultValueTabPage)
        Me.tabControl.Controls.Add(Me._otherSettingsTabPage)
        Me.tabControl.Location = New System.Drawing.Point(8, 8)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(470, 335)
        Me.tabControl.TabIndex = 0
        '
        'generalTabPage
        '
        Me.generalTabPage.Controls.Add(Me.Label8)
        Me.generalTabPage.Controls.Add(Me._localAppDataPathRefButton)
        Me.generalTabPage.Controls.Add(Me._localAppDataPathTextBox)
        Me.generalTabPage.Controls.Add(Me.Label6)
        Me.generalTabPage.Controls.Add(Me.Label7)
        Me.generalTabPage.Controls.Add(Me._excelZoomSettingsGroupBox)
        Me.generalTabPage.Controls.Add(Me.GroupBox2)
        Me.generalTabPage.Controls.Add(Me.groupBox1)
        Me.generalTabPage.Controls.Add(Me.currentFolderPathRefButton)
        Me.generalTabPage.Controls.Add(Me.label1)
        Me.generalTabPage.Controls.Add(Me.currentFolderPathTextBox)
        Me.generalTabPage.Location = New System.Drawing.Point(4, 22)
        Me.generalTabPage.Name = "generalTabPage"
        Me.generalTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.generalTabPage.Size = New System.Drawing.Size(462, 309)
        Me.generalTabPage.TabIndex = 0
        Me.generalTabPage.Text = "全般"
        Me.generalTabPage.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(202, 24)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "共通データ保存フォルダ:" & Global.Microsoft.VisualBasic.ChrW(10) & "(ユーザー共通のデータを格納するフォルダ)"
        '
        '_localAppDataPathRefButton
        '
        Me._localAppDataPathRefButton.Location = New System.Drawing.Point(420, 85)
        Me._localAppDataPathRefButton.Name = "_localAppDataPathRefButton"
        Me._localAppDataPathRefButton.Size = New System.Drawing.Size(32, 21)
        Me._localAppDataPathRefButton.TabIndex = 9
        Me._localAppDataPathRefButton.Text = "..."
        Me._localAppDataPathRefButton.UseVisualStyleBackColor = True
        '
        '_localAppDataPathTextBox
        '
        Me._localAppDataPathTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._localAppDataPathTextBox.Location = New System.Drawing.Point(8, 86)
        Me._localAppDataPathTextBox.MaxLength = 255
        Me._localAppDataPathTextBox.Name = "_localAppDataPathTextBox"
        Me._localAppDataPathTextBox.Size = New System.Drawing.Size(408, 19)
        Me._localAppDataPathTextBox.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 280)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(444, 28)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "※シートの拡大/縮小率補正値は正の値を設定すると拡大、負の値を設定すると縮小されます。"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 250)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(444, 28)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "※印刷設定は、お使いの環境で印刷時極端に縮小されてしまったり無駄な改ページが発生する場合に調整してく" & _
            "ださい。"
        '
        '_excelZoomSettingsGroupBox
        '
        Me._excelZoomSettingsGroupBox.Controls.Add(Me._excelZoomRevisionNumericUpDown)
        Me._excelZoomSettingsGroupBox.Controls.Add(Me._excelZoomRivisionLabel)
        Me._excelZoomSettingsGroupBox.Controls.Add(Me._excelZoomManualRadioButton)
        Me._excelZoomSettingsGroupBox.Controls.Add(Me._excelZoomAutoRadioButton)
        Me._excelZoomSettingsGroupBox.Location = New System.Drawing.Point(8, 183)
        Me._excelZoomSettingsGroupBox.Name = "_excelZoomSettingsGroupBox"
        Me._excelZoomSettingsGroupBox.Size = New System.Drawing.Size(444, 64)
        Me._excelZoomSettingsGroupBox.TabIndex = 7
        Me._excelZoomSettingsGroupBox.TabStop = False
        Me._excelZoomSettingsGroupBox.Text = "印刷設定"
        '
        '_excelZoomRevisionNumericUpDown
        '
        Me._excelZoomRevisionNumericUpDown.Enabled = False
        Me._excelZoomRevisionNumericUpDown.Location = New System.Drawing.Point(342, 39)
        Me._excelZoomRevisionNumericUpDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me._excelZoomRevisionNumericUpDown.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me._excelZoomRevisionNumericUpDown.Name = "_excelZoomRevisionNumericUpDown"
        Me._excelZoomRevisionNumericUpDown.Size = New System.Drawing.Size(43, 19)
        Me._excelZoomRevisionNumericUpDown.TabIndex = 2
        '
        '_excelZoomRivisionLabel
        '
        Me._excelZoomRivisionLabel.AutoSize = True
        Me._excelZoomRivisionLabel.Enabled = False
        Me._excelZoomRivisionLabel.Location = New System.Drawing.Point(189, 42)
        Me._excelZoomRivisionLabel.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._excelZoomRivisionLabel.Name = "_excelZoomRivisionLabel"
        Me._excelZoomRivisionLabel.Size = New System.Drawing.Size(147, 12)
        Me._excelZoomRivisionLabel.TabIndex = 1
        Me._excelZoomRivisionLabel.Text = "シートの拡大/縮小率補正値:"
        '
        '_excelZoomManualRadioButton
        '
        Me._excelZoomManualRadioButton.AutoSize = True
        Me._excelZoomManualRadioButton.Location = New System.Drawing.Point(10, 40)
        Me._excelZoomManualRadioButton.Name = "_excelZoomManualRadioButton"
        Me._excelZoomManualRadioButton.Size = New System.Drawing.Size(168, 16)
        Me._excelZoomManualRadioButton.TabIndex = 0
        Me._excelZoomManualRadioButton.TabStop = True
        Me._excelZoomManualRadioButton.Text = "手動でページサイズを調整する"
        Me._excelZoomManualRadioButton.UseVisualStyleBackColor = True
        '
        '_excelZoomAutoRadioButton
        '
        Me._excelZoomAutoRadioButton.AutoSize = True
        Me._excelZoomAutoRadioButton.Location = New System.Drawing.Point(10, 18)
        Me._excelZoomAutoRadioButton.Name = "_excelZoomAutoRadioButton"
        Me._excelZoomAutoRadioButton.Size = New System.Drawing.Size(168, 16)
        Me._excelZoomAutoRadioButton.TabIndex = 0
        Me._excelZoomAutoRadioButton.TabStop = True
        Me._excelZoomAutoRadioButton.Text = "自動でページサイズを調整する"
        Me._excelZoomAutoRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.TreeView1)
        Me.GroupBox2.Location = New System.Drawing.Point(374, 247)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(444, 95)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "色の設定"
        Me.GroupBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(346, 47)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "背景色の選択..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(346, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "前景色の選択..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(11, 18)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(8, 3, 8, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(324, 66)
        Me.TreeView1.TabIndex = 0
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.clearFileAccessHistrysButton)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Location = New System.Drawing.Point(8, 112)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(444, 65)
        Me.groupBox1.TabIndex = 5
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "最近使ったファイル"
        '
        'clearFileAccessHistrysButton
        '
        Me.clearFileAccessHistrysButton.Location = New System.Drawing.Point(336, 36)
        Me.clearFileAccessHistrysButton.Name = "clearFileAccessHistrysButton"
        Me.clearFileAccessHistrysButton.Size = New System.Drawing.Size(101, 21)
        Me.clearFileAccessHistrysButton.TabIndex = 1
        Me.clearFileAccessHistrysButton.Text = "一覧のクリア..."
        Me.clearFileAccessHistrysButton.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(8, 19)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(350, 24)
        Me.label3.TabIndex = 0
        Me.label3.Text = "ファイルメニューの下方に表示する最近使ったファイルの一覧をクリアします。" & Global.Microsoft.VisualBasic.ChrW(10) & "一覧をクリアしてもファイルは削除さ" & _
            "れません。"
        '
        'currentFolderPathRefButton
        '
        Me.currentFolderPathRefButton.Location = New System.Drawing.Point(420, 33)
        Me.currentFolderPathRefButton.Name = "currentFolderPathRefButton"
        Me.currentFolderPathRefButton.Size = New System.Drawing.Size(32, 21)
        Me.currentFolderPathRefButton.TabIndex = 2
        Me.currentFolderPathRefButton.Text = "..."
        Me.currentFolderPathRefButton.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(6, 7)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(347, 24)
        Me.label1.TabIndex = 0
        Me.label1.Text = "カレントフォルダ:" & Global.Microsoft.VisualBasic.ChrW(10) & "(「開く」や新規に「名前を付けて保存」をする時の最初に表示するフォルダ)"
        '
        'currentFolderPathTextBox
        '
        Me.currentFolderPathTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.currentFolderPathTextBox.Location = New System.Drawing.Point(8, 34)
        Me.currentFolderPathTextBox.MaxLength = 255
        Me.currentFolderPathTextBox.Name = "currentFolderPathTextBox"
        Me.currentFolderPathTextBox.Size = New System.Drawing.Size(408, 19)
        Me.currentFolderPathTextBox.TabIndex = 1
        '
        'colorTabPage
        '
        Me.colorTabPage.Controls.Add(Me._groupSheet)
        Me.colorTabPage.Location = New System.Drawing.Point(4, 22)
        Me.colorTabPage.Name = "colorTabPage"
        Me.colorTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.colorTabPage.Size = New System.Drawing.Size(462, 309)
        Me.colorTabPage.TabIndex = 3
        Me.colorTabPage.Text = "グループの描画設定"
        Me.colorTabPage.UseVisualStyleBackColor = True
        '
        '_groupSheet
        '
        Me._groupSheet.Data = CType(resources.GetObject("_groupSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._groupSheet.Location = New System.Drawing.Point(6, 6)
        Me._groupSheet.Name = "_groupSheet"
        Me._groupSheet.Size = New System.Drawing.Size(294, 290)
        Me._groupSheet.TabIndex = 5
        '
        '_defaultValueTabPage
        '
        Me._defaultValueTabPage.Controls.Add(Me._defaultRenewalGroupBox)
        Me._defaultValueTabPage.Controls.Add(Me._defaultLightEnvironmentGroupBox)
        Me._defaultValueTabPage.Controls.Add(Me.Label2)
        Me._defaultValueTabPage.Location = New System.Drawing.Point(4, 22)
        Me._defaultValueTabPage.Name = "_defaultValueTabPage"
        Me._defaultValueTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me._defaultValueTabPage.Size = New System.Drawing.Size(462, 309)
        Me._defaultValueTabPage.TabIndex = 4
        Me._defaultValueTabPage.Text = "各種初期値"
        Me._defaultValueTabPage.UseVisualStyleBackColor = True
        '
        '_defaultRenewalGroupBox
        '
        Me._defaultRenewalGroupBox.Controls.Add(Me._renewalDecreaseValueTextBox)
        Me._defaultRenewalGroupBox.Controls.Add(Me.Label9)
        Me._defaultRenewalGroupBox.Controls.Add(Me.Label10)
        Me._defaultRenewalGroupBox.Location = New System.Drawing.Point(6, 6)
        Me._defaultRenewalGroupBox.Name = "_defaultRenewalGroupBox"
        Me._defaultRenewalGroupBox.Size = New System.Drawing.Size(450, 45)
        Me._defaultRenewalGroupBox.TabIndex = 1
        Me._defaultRenewalGroupBox.TabStop = False
        Me._defaultRenewalGroupBox.Text = "更新対策"
        '
        '_renewalDecreaseValueTextBox
        '
        Me._renewalDecreaseValueTextBox.Location = New System.Drawing.Point(122, 15)
        Me._renewalDecreaseValueTextBox.Name = "_renewalDecreaseValueTextBox"
        Me._renewalDecreaseValueTextBox.Size = New System.Drawing.Size(31, 19)
        Me._renewalDecreaseValueTextBox.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(159, 18)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 18)
        Me.Label10.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "躯体天井高低減値:"
        '
        '_defaultLightEnvironmentGroupBox
        '
        Me._defaultLightEnvironmentGroupBox.Controls.Add(Me._lightDecreaseValueTextBox)
        Me._defaultLightEnvironmentGroupBox.Controls.Add(Me.Label5)
        Me._defaultLightEnvironmentGroupBox.Controls.Add(Me.Label4)
        Me._defaultLightEnvironmentGroupBox.Location = New System.Drawing.Point(6, 57)
        Me._defaultLightEnvironmentGroupBox.Name = "_defaultLightEnvironmentGroupBox"
        Me._defaultLightEnvironmentGroupBox.Size = New System.Drawing.Size(450, 45)
        Me._defaultLightEnvironmentGroupBox.TabIndex = 1
        Me._defaultLightEnvironmentGroupBox.TabStop = False
        Me._defaultLightEnvironmentGroupBox.Text = "光視環境"
        '
        '_lightDecreaseValueTextBox
        '
        Me._lightDecreaseValueTextBox.Location = New System.Drawing.Point(122, 15)
        Me._lightDecreaseValueTextBox.Name = "_lightDecreaseValueTextBox"
        Me._lightDecreaseValueTextBox.Size = New System.Drawing.Size(31, 19)
        Me._lightDecreaseValueTextBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "開口率低減値:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(352, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "※この画面で設定した各種初期値は、物件新規作成時に適用されます。"
        '
        '_otherSettingsTabPage
        '
        Me._otherSettingsTabPage.Controls.Add(Me.GroupBox3)
        Me._otherSettingsTabPage.Location = New System.Drawing.Point(4, 22)
        Me._otherSettingsTabPage.Name = "_otherSettingsTabPage"
        Me._otherSettingsTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me._otherSettingsTabPage.Size = New System.Drawing.Size(462, 309)
        Me._otherSettingsTabPage.TabIndex = 5
        Me._otherSettingsTabPage.Text = "その他"
        Me._otherSettingsTabPage.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me._organizerNameLabel)
        Me.GroupBox3.Controls.Add(Me._evaluationOrganizerNumberTextBox)
        Me.GroupBox3.Controls.Add(Me._evaluationOrganizerNumberLabel)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me._evaluationOrganizationNameTextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(450, 122)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "提出先評価機関情報"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 60)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(227, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "※申請先の評価機関名称を入力してください。"
        '
        '_evaluationOrganizationNameTextBox
        '
        Me._evaluationOrganizationNameTextBox.Location = New System.Drawing.Point(11, 35)
        Me._evaluationOrganizationNameTextBox.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me._evaluationOrganizationNameTextBox.Name = "_evaluationOrganizationNameTextBox"
        Me._evaluationOrganizationNameTextBox.Size = New System.Drawing.Size(428, 19)
        Me._evaluationOrganizationNameTextBox.TabIndex = 0
        '
        'startingUpdateCheckedCheckBox
        '
        Me.startingUpdateCheckedCheckBox.AutoSize = True
        Me.startingUpdateCheckedCheckBox.Location = New System.Drawing.Point(284, 349)
        Me.startingUpdateCheckedCheckBox.Name = "startingUpdateCheckedCheckBox"
        Me.startingUpdateCheckedCheckBox.Size = New System.Drawing.Size(174, 16)
        Me.startingUpdateCheckedCheckBox.TabIndex = 10
        Me.startingUpdateCheckedCheckBox.Text = "起動時に最新版のチェックをする"
        Me.startingUpdateCheckedCheckBox.UseVisualStyleBackColor = True
        Me.startingUpdateCheckedCheckBox.Visible = False
        '
        'colorImageList
        '
        Me.colorImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.colorImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.colorImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        '_evaluationOrganizerNumberTextBox
        '
        Me._evaluationOrganizerNumberTextBox.Location = New System.Drawing.Point(89, 88)
        Me._evaluationOrganizerNumberTextBox.Name = "_evaluationOrganizerNumberTextBox"
        Me._evaluationOrganizerNumberTextBox.Size = New System.Drawing.Size(45, 19)
        Me._evaluationOrganizerNumberTextBox.TabIndex = 7
        Me._evaluationOrganizerNumberTextBox.Text = "019"
        Me._evaluationOrganizerNumberTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_evaluationOrganizerNumberLabel
        '
        Me._evaluationOrganizerNumberLabel.AutoSize = True
        Me._evaluationOrganizerNumberLabel.Location = New System.Drawing.Point(9, 91)
        Me._evaluationOrganizerNumberLabel.Name = "_evaluationOrganizerNumberLabel"
        Me._evaluationOrganizerNumberLabel.Size = New System.Drawing.Size(83, 12)
        Me._evaluationOrganizerNumberLabel.TabIndex = 6
        Me._evaluationOrganizerNumberLabel.Text = "評価機関番号："
        '
        '_organizerNameLabel
        '
        Me._organizerNameLabel.AutoSize = True
        Me._organizerNameLabel.Location = New System.Drawing.Point(9, 20)
        Me._organizerNameLabel.Name = "_organizerNameLabel"
        Me._organizerNameLabel.Size = New System.Drawing.Size(83, 12)
        Me._organizerNameLabel.TabIndex = 8
        Me._organizerNameLabel.Text = "評価機関名称："
        '
        'OptionDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 388)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me.startingUpdateCheckedCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.tabControl.ResumeLayout(False)
        Me.generalTabPage.ResumeLayout(False)
        Me.generalTabPage.PerformLayout()
        Me._excelZoomSettingsGroupBox.ResumeLayout(False)
        Me._excelZoomSettingsGroupBox.PerformLayout()
        CType(Me._excelZoomRevisionNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.colorTabPage.ResumeLayout(False)
        CType(Me._groupSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._defaultValueTabPage.ResumeLayout(False)
        Me._defaultValueTabPage.PerformLayout()
        Me._defaultRenewalGroupBox.ResumeLayout(False)
        Me._defaultRenewalGroupBox.PerformLayout()
        Me._defaultLightEnvironmentGroupBox.ResumeLayout(False)
        Me._defaultLightEnvironmentGroupBox.PerformLayout()
        Me._otherSettingsTabPage.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents _cancelButton As System.Windows.Forms.Button
    Private WithEvents _okButton As System.Windows.Forms.Button
    Private tabControl As System.Windows.Forms.TabControl
    Private generalTabPage As System.Windows.Forms.TabPage
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents clearFileAccessHistrysButton As System.Windows.Forms.Button
    Private label3 As System.Windows.Forms.Label
    Private WithEvents currentFolderPathRefButton As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private currentFolderPathTextBox As System.Windows.Forms.TextBox
    Private colorTabPage As System.Windows.Forms.TabPage
    Private colorImageList As System.Windows.Forms.ImageList
    Private startingUpdateCheckedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents _groupSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _defaultValueTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _defaultRenewalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _renewalDecreaseValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _defaultLightEnvironmentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _lightDecreaseValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _excelZoomSettingsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _excelZoomRevisionNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _excelZoomRivisionLabel As System.Windows.Forms.Label
    Friend WithEvents _excelZoomManualRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _excelZoomAutoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents _localAppDataPathRefButton As System.Windows.Forms.Button
    Private WithEvents _localAppDataPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _otherSettingsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _evaluationOrganizationNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _organizerNameLabel As System.Windows.Forms.Label
    Friend WithEvents _evaluationOrganizerNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _evaluationOrganizerNumberLabel As System.Windows.Forms.Label
End Class
End Namespace
