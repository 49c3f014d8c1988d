Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationConstructionOutline
    Inherits WorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationConstructionOutline))
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._verifiedNameComboBox = New ZALLALOR.WheelEventCancelComboBox
        Me._issueBodyName = New ZALLALOR.WheelEventCancelComboBox
        Me._verifiedComboBox = New ZALLALOR.WheelEventCancelComboBox
        Me._issueBody = New ZALLALOR.WheelEventCancelComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._verifiedDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me._endDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me._startDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me._issueDate = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me._HIssueDate = New System.Windows.Forms.Label
        Me._allPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me._TIssue = New System.Windows.Forms.Label
        Me._issueBranchTo = New System.Windows.Forms.TextBox
        Me._HFromTo = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._issueBranchFrom = New System.Windows.Forms.TextBox
        Me._issueNumber3 = New System.Windows.Forms.TextBox
        Me._HIssue = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._issueNumber2 = New System.Windows.Forms.TextBox
        Me._dummyLabel = New System.Windows.Forms.Label
        Me._memo = New System.Windows.Forms.TextBox
        Me._HMemo = New System.Windows.Forms.Label
        Me._otherItem = New System.Windows.Forms.TextBox
        Me._HOtherItem = New System.Windows.Forms.Label
        Me._TUnitAmount = New System.Windows.Forms.Label
        Me._unitAmount = New System.Windows.Forms.TextBox
        Me._HUnitAmount = New System.Windows.Forms.Label
        Me._HCityPlanArea = New System.Windows.Forms.Label
        Me._name = New System.Windows.Forms.TextBox
        Me._HName = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._displayPref = New ZALLALOR.WheelEventCancelComboBox
        Me._adressPref = New ZALLALOR.WheelEventCancelComboBox
        Me._displayNumber = New System.Windows.Forms.TextBox
        Me._displayTown = New System.Windows.Forms.TextBox
        Me._displayCity = New System.Windows.Forms.TextBox
        Me._HdisplayNumber = New System.Windows.Forms.Label
        Me._HdisplayTown = New System.Windows.Forms.Label
        Me._HdisplayCity = New System.Windows.Forms.Label
        Me._HdisplayPref = New System.Windows.Forms.Label
        Me._adressNumber = New System.Windows.Forms.TextBox
        Me._adressTown = New System.Windows.Forms.TextBox
        Me._adressCity = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._Hdisplay = New System.Windows.Forms.Label
        Me._HAdress = New System.Windows.Forms.Label
        Me._hiddenContainerPanel = New System.Windows.Forms.Panel
        Me._workAreaPanel.SuspendLayout()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._allPanel.SuspendLayout()
        Me._hiddenContainerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._verifiedNameComboBox)
        Me._workAreaPanel.Controls.Add(Me._issueBodyName)
        Me._workAreaPanel.Controls.Add(Me._verifiedComboBox)
        Me._workAreaPanel.Controls.Add(Me._issueBody)
        Me._workAreaPanel.Controls.Add(Me.Label18)
        Me._workAreaPanel.Controls.Add(Me.Label13)
        Me._workAreaPanel.Controls.Add(Me._mainSheet)
        Me._workAreaPanel.Controls.Add(Me._verifiedDateTimePicker)
        Me._workAreaPanel.Controls.Add(Me._endDateTimePicker)
        Me._workAreaPanel.Controls.Add(Me._startDateTimePicker)
        Me._workAreaPanel.Controls.Add(Me._issueDate)
        Me._workAreaPanel.Controls.Add(Me.Label11)
        Me._workAreaPanel.Controls.Add(Me.Label14)
        Me._workAreaPanel.Controls.Add(Me.Label9)
        Me._workAreaPanel.Controls.Add(Me.Label12)
        Me._workAreaPanel.Controls.Add(Me.Label17)
        Me._workAreaPanel.Controls.Add(Me.Label16)
        Me._workAreaPanel.Controls.Add(Me.Label15)
        Me._workAreaPanel.Controls.Add(Me._HIssueDate)
        Me._workAreaPanel.Controls.Add(Me._allPanel)
        Me._workAreaPanel.Controls.Add(Me._dummyLabel)
        Me._workAreaPanel.Controls.Add(Me._memo)
        Me._workAreaPanel.Controls.Add(Me._HMemo)
        Me._workAreaPanel.Controls.Add(Me._otherItem)
        Me._workAreaPanel.Controls.Add(Me._HOtherItem)
        Me._workAreaPanel.Controls.Add(Me._TUnitAmount)
        Me._workAreaPanel.Controls.Add(Me._unitAmount)
        Me._workAreaPanel.Controls.Add(Me._HUnitAmount)
        Me._workAreaPanel.Controls.Add(Me._HCityPlanArea)
        Me._workAreaPanel.Location = New System.Drawing.Point(8, 9)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(707, 698)
        Me._workAreaPanel.TabIndex = 1
        '
        '_verifiedNameComboBox
        '
        Me._verifiedNameComboBox.FormattingEnabled = True
        Me._verifiedNameComboBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._verifiedNameComboBox.Location = New System.Drawing.Point(221, 209)
        Me._verifiedNameComboBox.Name = "_verifiedNameComboBox"
        Me._verifiedNameComboBox.Size = New System.Drawing.Size(306, 20)
        Me._verifiedNameComboBox.TabIndex = 88
        '
        '_issueBodyName
        '
        Me._issueBodyName.FormattingEnabled = True
        Me._issueBodyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._issueBodyName.Items.AddRange(New Object() {"代表取締役　　山田　太郎"})
        Me._issueBodyName.Location = New System.Drawing.Point(221, 105)
        Me._issueBodyName.Name = "_issueBodyName"
        Me._issueBodyName.Size = New System.Drawing.Size(306, 20)
        Me._issueBodyName.TabIndex = 88
        '
        '_verifiedComboBox
        '
        Me._verifiedComboBox.FormattingEnabled = True
        Me._verifiedComboBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._verifiedComboBox.Location = New System.Drawing.Point(221, 183)
        Me._verifiedComboBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._verifiedComboBox.Name = "_verifiedComboBox"
        Me._verifiedComboBox.Size = New System.Drawing.Size(306, 20)
        Me._verifiedComboBox.TabIndex = 87
        '
        '_issueBody
        '
        Me._issueBody.FormattingEnabled = True
        Me._issueBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._issueBody.Location = New System.Drawing.Point(221, 79)
        Me._issueBody.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._issueBody.Name = "_issueBody"
        Me._issueBody.Size = New System.Drawing.Size(306, 20)
        Me._issueBody.TabIndex = 87
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(219, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(139, 12)
        Me.Label18.TabIndex = 86
        Me.Label18.Text = "建築物に関する事項で入力"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 12)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "１．建築場所："
        '
        '_mainSheet
        '
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(32, 307)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(486, 274)
        Me._mainSheet.TabIndex = 85
        '
        '_verifiedDateTimePicker
        '
        Me._verifiedDateTimePicker.Location = New System.Drawing.Point(221, 157)
        Me._verifiedDateTimePicker.Name = "_verifiedDateTimePicker"
        Me._verifiedDateTimePicker.Size = New System.Drawing.Size(152, 19)
        Me._verifiedDateTimePicker.TabIndex = 84
        '
        '_endDateTimePicker
        '
        Me._endDateTimePicker.Location = New System.Drawing.Point(221, 260)
        Me._endDateTimePicker.Name = "_endDateTimePicker"
        Me._endDateTimePicker.Size = New System.Drawing.Size(152, 19)
        Me._endDateTimePicker.TabIndex = 84
        '
        '_startDateTimePicker
        '
        Me._startDateTimePicker.Location = New System.Drawing.Point(221, 235)
        Me._startDateTimePicker.Name = "_startDateTimePicker"
        Me._startDateTimePicker.Size = New System.Drawing.Size(152, 19)
        Me._startDateTimePicker.TabIndex = 84
        '
        '_issueDate
        '
        Me._issueDate.Location = New System.Drawing.Point(221, 53)
        Me._issueDate.Name = "_issueDate"
        Me._issueDate.Size = New System.Drawing.Size(152, 19)
        Me._issueDate.TabIndex = 84
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 135)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 12)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "５．確認済証番号："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 186)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(111, 12)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "７．確認済証交付者："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 82)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(171, 12)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "４．設計住宅性能評価書交付者："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 162)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 12)
        Me.Label12.TabIndex = 83
        Me.Label12.Text = "６．確認済証交付年月日："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 289)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(215, 12)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "１０．検査対象工程工事終了予定年月日："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 265)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(135, 12)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "９．工事完了予定年月日："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 240)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(143, 12)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "８．工事着手(予定)年月日："
        '
        '_HIssueDate
        '
        Me._HIssueDate.AutoSize = True
        Me._HIssueDate.Location = New System.Drawing.Point(12, 58)
        Me._HIssueDate.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me._HIssueDate.Name = "_HIssueDate"
        Me._HIssueDate.Size = New System.Drawing.Size(195, 12)
        Me._HIssueDate.TabIndex = 83
        Me._HIssueDate.Text = "３．設計住宅性能評価書交付年月日："
        '
        '_allPanel
        '
        Me._allPanel.Controls.Add(Me.Label1)
        Me._allPanel.Controls.Add(Me._TIssue)
        Me._allPanel.Controls.Add(Me._issueBranchTo)
        Me._allPanel.Controls.Add(Me._HFromTo)
        Me._allPanel.Controls.Add(Me.Label7)
        Me._allPanel.Controls.Add(Me._issueBranchFrom)
        Me._allPanel.Controls.Add(Me._issueNumber3)
        Me._allPanel.Controls.Add(Me._HIssue)
        Me._allPanel.Controls.Add(Me.Label8)
        Me._allPanel.Controls.Add(Me._issueNumber2)
        Me._allPanel.Location = New System.Drawing.Point(207, 26)
        Me._allPanel.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._allPanel.Name = "_allPanel"
        Me._allPanel.Size = New System.Drawing.Size(480, 24)
        Me._allPanel.TabIndex = 82
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "設計住宅性能評価交付番号"
        '
        '_TIssue
        '
        Me._TIssue.AutoSize = True
        Me._TIssue.Location = New System.Drawing.Point(444, 8)
        Me._TIssue.Name = "_TIssue"
        Me._TIssue.Size = New System.Drawing.Size(17, 12)
        Me._TIssue.TabIndex = 17
        Me._TIssue.Text = "号"
        '
        '_issueBranchTo
        '
        Me._issueBranchTo.BackColor = System.Drawing.SystemColors.Window
        Me._issueBranchTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._issueBranchTo.Location = New System.Drawing.Point(398, 4)
        Me._issueBranchTo.MaxLength = 5
        Me._issueBranchTo.Name = "_issueBranchTo"
        Me._issueBranchTo.Size = New System.Drawing.Size(44, 19)
        Me._issueBranchTo.TabIndex = 16
        Me._issueBranchTo.Text = "11111"
        '
        '_HFromTo
        '
        Me._HFromTo.AutoSize = True
        Me._HFromTo.Location = New System.Drawing.Point(375, 8)
        Me._HFromTo.Name = "_HFromTo"
        Me._HFromTo.Size = New System.Drawing.Size(17, 12)
        Me._HFromTo.TabIndex = 15
        Me._HFromTo.Text = "～"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(289, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "-1-2-"
        '
        '_issueBranchFrom
        '
        Me._issueBranchFrom.BackColor = System.Drawing.SystemColors.Window
        Me._issueBranchFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._issueBranchFrom.Location = New System.Drawing.Point(325, 4)
        Me._issueBranchFrom.MaxLength = 5
        Me._issueBranchFrom.Name = "_issueBranchFrom"
        Me._issueBranchFrom.Size = New System.Drawing.Size(44, 19)
        Me._issueBranchFrom.TabIndex = 14
        Me._issueBranchFrom.Text = "11111"
        '
        '_issueNumber3
        '
        Me._issueNumber3.BackColor = System.Drawing.SystemColors.Window
        Me._issueNumber3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._issueNumber3.Location = New System.Drawing.Point(251, 4)
        Me._issueNumber3.MaxLength = 4
        Me._issueNumber3.Name = "_issueNumber3"
        Me._issueNumber3.Size = New System.Drawing.Size(36, 19)
        Me._issueNumber3.TabIndex = 12
        Me._issueNumber3.Text = "0000"
        '
        '_HIssue
        '
        Me._HIssue.AutoSize = True
        Me._HIssue.Location = New System.Drawing.Point(165, 8)
        Me._HIssue.Name = "_HIssue"
        Me._HIssue.Size = New System.Drawing.Size(49, 12)
        Me._HIssue.TabIndex = 9
        Me._HIssue.Text = "第 019 -"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(240, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "-"
        '
        '_issueNumber2
        '
        Me._issueNumber2.BackColor = System.Drawing.SystemColors.Window
        Me._issueNumber2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._issueNumber2.Location = New System.Drawing.Point(215, 4)
        Me._issueNumber2.MaxLength = 2
        Me._issueNumber2.Name = "_issueNumber2"
        Me._issueNumber2.Size = New System.Drawing.Size(22, 19)
        Me._issueNumber2.TabIndex = 10
        Me._issueNumber2.Text = "00"
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.SystemColors.Control
        Me._dummyLabel.Location = New System.Drawing.Point(3, 675)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 81
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        '_memo
        '
        Me._memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._memo.Location = New System.Drawing.Point(382, 613)
        Me._memo.MaxLength = 256
        Me._memo.Multiline = True
        Me._memo.Name = "_memo"
        Me._memo.Size = New System.Drawing.Size(319, 60)
        Me._memo.TabIndex = 80
        '
        '_HMemo
        '
        Me._HMemo.AutoSize = True
        Me._HMemo.Location = New System.Drawing.Point(358, 592)
        Me._HMemo.Name = "_HMemo"
        Me._HMemo.Size = New System.Drawing.Size(59, 12)
        Me._HMemo.TabIndex = 79
        Me._HMemo.Text = "１２．備考："
        '
        '_otherItem
        '
        Me._otherItem.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._otherItem.Location = New System.Drawing.Point(32, 613)
        Me._otherItem.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me._otherItem.MaxLength = 256
        Me._otherItem.Multiline = True
        Me._otherItem.Name = "_otherItem"
        Me._otherItem.Size = New System.Drawing.Size(319, 60)
        Me._otherItem.TabIndex = 78
        '
        '_HOtherItem
        '
        Me._HOtherItem.AutoSize = True
        Me._HOtherItem.Location = New System.Drawing.Point(12, 592)
        Me._HOtherItem.Name = "_HOtherItem"
        Me._HOtherItem.Size = New System.Drawing.Size(124, 12)
        Me._HOtherItem.TabIndex = 77
        Me._HOtherItem.Text = "１１．その他必要な事項："
        '
        '_TUnitAmount
        '
        Me._TUnitAmount.AutoSize = True
        Me._TUnitAmount.Location = New System.Drawing.Point(500, 135)
        Me._TUnitAmount.Name = "_TUnitAmount"
        Me._TUnitAmount.Size = New System.Drawing.Size(17, 12)
        Me._TUnitAmount.TabIndex = 49
        Me._TUnitAmount.Text = "号"
        '
        '_unitAmount
        '
        Me._unitAmount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._unitAmount.Location = New System.Drawing.Point(242, 132)
        Me._unitAmount.MaxLength = 40
        Me._unitAmount.Name = "_unitAmount"
        Me._unitAmount.Size = New System.Drawing.Size(252, 19)
        Me._unitAmount.TabIndex = 48
        '
        '_HUnitAmount
        '
        Me._HUnitAmount.AutoSize = True
        Me._HUnitAmount.Location = New System.Drawing.Point(219, 135)
        Me._HUnitAmount.Name = "_HUnitAmount"
        Me._HUnitAmount.Size = New System.Drawing.Size(17, 12)
        Me._HUnitAmount.TabIndex = 47
        Me._HUnitAmount.Text = "第"
        '
        '_HCityPlanArea
        '
        Me._HCityPlanArea.AutoSize = True
        Me._HCityPlanArea.Location = New System.Drawing.Point(12, 34)
        Me._HCityPlanArea.Name = "_HCityPlanArea"
        Me._HCityPlanArea.Size = New System.Drawing.Size(193, 12)
        Me._HCityPlanArea.TabIndex = 22
        Me._HCityPlanArea.Text = "２．設計住宅性能評価書の交付番号："
        '
        '_name
        '
        Me._name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._name.Location = New System.Drawing.Point(83, 6)
        Me._name.MaxLength = 120
        Me._name.Name = "_name"
        Me._name.Size = New System.Drawing.Size(405, 19)
        Me._name.TabIndex = 2
        '
        '_HName
        '
        Me._HName.AutoSize = True
        Me._HName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._HName.Location = New System.Drawing.Point(6, 9)
        Me._HName.Name = "_HName"
        Me._HName.Size = New System.Drawing.Size(71, 12)
        Me._HName.TabIndex = 1
        Me._HName.Text = "建築物名称："
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(12, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 25)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "※未決定の場合　は空欄とする"
        '
        '_displayPref
        '
        Me._displayPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._displayPref.FormattingEnabled = True
        Me._displayPref.Items.AddRange(New Object() {"鉄筋コンクリート造", "鉄骨造用", "木造軸組・枠組壁工法用"})
        Me._displayPref.Location = New System.Drawing.Point(163, 123)
        Me._displayPref.Name = "_displayPref"
        Me._displayPref.Size = New System.Drawing.Size(115, 20)
        Me._displayPref.TabIndex = 15
        '
        '_adressPref
        '
        Me._adressPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._adressPref.ForeColor = System.Drawing.SystemColors.WindowText
        Me._adressPref.FormattingEnabled = True
        Me._adressPref.Items.AddRange(New Object() {"鉄筋コンクリート造", "鉄骨造用", "木造軸組・枠組壁工法用"})
        Me._adressPref.Location = New System.Drawing.Point(162, 47)
        Me._adressPref.Name = "_adressPref"
        Me._adressPref.Size = New System.Drawing.Size(115, 20)
        Me._adressPref.TabIndex = 5
        '
        '_displayNumber
        '
        Me._displayNumber.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayNumber.Location = New System.Drawing.Point(162, 171)
        Me._displayNumber.MaxLength = 190
        Me._displayNumber.Name = "_displayNumber"
        Me._displayNumber.Size = New System.Drawing.Size(533, 19)
        Me._displayNumber.TabIndex = 21
        '
        '_displayTown
        '
        Me._displayTown.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayTown.Location = New System.Drawing.Point(162, 148)
        Me._displayTown.MaxLength = 120
        Me._displayTown.Name = "_displayTown"
        Me._displayTown.Size = New System.Drawing.Size(170, 19)
        Me._displayTown.TabIndex = 19
        '
        '_displayCity
        '
        Me._displayCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayCity.Location = New System.Drawing.Point(339, 123)
        Me._displayCity.MaxLength = 120
        Me._displayCity.Name = "_displayCity"
        Me._displayCity.Size = New System.Drawing.Size(120, 19)
        Me._displayCity.TabIndex = 17
        '
        '_HdisplayNumber
        '
        Me._HdisplayNumber.AutoSize = True
        Me._HdisplayNumber.Location = New System.Drawing.Point(127, 174)
        Me._HdisplayNumber.Name = "_HdisplayNumber"
        Me._HdisplayNumber.Size = New System.Drawing.Size(29, 12)
        Me._HdisplayNumber.TabIndex = 20
        Me._HdisplayNumber.Text = "番地"
        '
        '_HdisplayTown
        '
        Me._HdisplayTown.AutoSize = True
        Me._HdisplayTown.Location = New System.Drawing.Point(115, 151)
        Me._HdisplayTown.Name = "_HdisplayTown"
        Me._HdisplayTown.Size = New System.Drawing.Size(41, 12)
        Me._HdisplayTown.TabIndex = 18
        Me._HdisplayTown.Text = "区町村"
        '
        '_HdisplayCity
        '
        Me._HdisplayCity.AutoSize = True
        Me._HdisplayCity.Location = New System.Drawing.Point(292, 126)
        Me._HdisplayCity.Name = "_HdisplayCity"
        Me._HdisplayCity.Size = New System.Drawing.Size(41, 12)
        Me._HdisplayCity.TabIndex = 16
        Me._HdisplayCity.Text = "市区郡"
        '
        '_HdisplayPref
        '
        Me._HdisplayPref.AutoSize = True
        Me._HdisplayPref.Location = New System.Drawing.Point(103, 126)
        Me._HdisplayPref.Name = "_HdisplayPref"
        Me._HdisplayPref.Size = New System.Drawing.Size(53, 12)
        Me._HdisplayPref.TabIndex = 14
        Me._HdisplayPref.Text = "都道府県"
        '
        '_adressNumber
        '
        Me._adressNumber.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressNumber.Location = New System.Drawing.Point(162, 95)
        Me._adressNumber.MaxLength = 190
        Me._adressNumber.Name = "_adressNumber"
        Me._adressNumber.Size = New System.Drawing.Size(533, 19)
        Me._adressNumber.TabIndex = 11
        '
        '_adressTown
        '
        Me._adressTown.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressTown.Location = New System.Drawing.Point(162, 72)
        Me._adressTown.MaxLength = 120
        Me._adressTown.Name = "_adressTown"
        Me._adressTown.Size = New System.Drawing.Size(170, 19)
        Me._adressTown.TabIndex = 9
        '
        '_adressCity
        '
        Me._adressCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressCity.Location = New System.Drawing.Point(339, 47)
        Me._adressCity.MaxLength = 120
        Me._adressCity.Name = "_adressCity"
        Me._adressCity.Size = New System.Drawing.Size(120, 19)
        Me._adressCity.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(127, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "番地"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(115, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "区町村"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(292, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "市区郡"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "都道府県"
        '
        '_Hdisplay
        '
        Me._Hdisplay.AutoSize = True
        Me._Hdisplay.Location = New System.Drawing.Point(6, 126)
        Me._Hdisplay.Name = "_Hdisplay"
        Me._Hdisplay.Size = New System.Drawing.Size(73, 12)
        Me._Hdisplay.TabIndex = 12
        Me._Hdisplay.Text = "　（住居表示）"
        '
        '_HAdress
        '
        Me._HAdress.AutoSize = True
        Me._HAdress.Location = New System.Drawing.Point(6, 50)
        Me._HAdress.Name = "_HAdress"
        Me._HAdress.Size = New System.Drawing.Size(75, 12)
        Me._HAdress.TabIndex = 3
        Me._HAdress.Text = "１．建築場所："
        '
        '_hiddenContainerPanel
        '
        Me._hiddenContainerPanel.Controls.Add(Me._HName)
        Me._hiddenContainerPanel.Controls.Add(Me._adressPref)
        Me._hiddenContainerPanel.Controls.Add(Me._displayPref)
        Me._hiddenContainerPanel.Controls.Add(Me._HAdress)
        Me._hiddenContainerPanel.Controls.Add(Me._displayNumber)
        Me._hiddenContainerPanel.Controls.Add(Me._Hdisplay)
        Me._hiddenContainerPanel.Controls.Add(Me.Label6)
        Me._hiddenContainerPanel.Controls.Add(Me.Label2)
        Me._hiddenContainerPanel.Controls.Add(Me._displayTown)
        Me._hiddenContainerPanel.Controls.Add(Me.Label3)
        Me._hiddenContainerPanel.Controls.Add(Me._displayCity)
        Me._hiddenContainerPanel.Controls.Add(Me.Label4)
        Me._hiddenContainerPanel.Controls.Add(Me._name)
        Me._hiddenContainerPanel.Controls.Add(Me.Label5)
        Me._hiddenContainerPanel.Controls.Add(Me._HdisplayNumber)
        Me._hiddenContainerPanel.Controls.Add(Me._adressCity)
        Me._hiddenContainerPanel.Controls.Add(Me._HdisplayTown)
        Me._hiddenContainerPanel.Controls.Add(Me._adressTown)
        Me._hiddenContainerPanel.Controls.Add(Me._HdisplayCity)
        Me._hiddenContainerPanel.Controls.Add(Me._adressNumber)
        Me._hiddenContainerPanel.Controls.Add(Me._HdisplayPref)
        Me._hiddenContainerPanel.Location = New System.Drawing.Point(8, 761)
        Me._hiddenContainerPanel.Name = "_hiddenContainerPanel"
        Me._hiddenContainerPanel.Size = New System.Drawing.Size(707, 211)
        Me._hiddenContainerPanel.TabIndex = 22
        Me._hiddenContainerPanel.Visible = False
        '
        'ApplicationConstructionOutline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 1000)
        Me.Controls.Add(Me._hiddenContainerPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ApplicationConstructionOutline"
        Me.Text = "ApplicationConstructionOutline"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._allPanel.ResumeLayout(False)
        Me._allPanel.PerformLayout()
        Me._hiddenContainerPanel.ResumeLayout(False)
        Me._hiddenContainerPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _name As System.Windows.Forms.TextBox
    Friend WithEvents _HName As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _displayPref As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _adressPref As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _dummyLabel As System.Windows.Forms.Label
    Friend WithEvents _displayNumber As System.Windows.Forms.TextBox
    Friend WithEvents _displayTown As System.Windows.Forms.TextBox
    Friend WithEvents _displayCity As System.Windows.Forms.TextBox
    Friend WithEvents _HdisplayNumber As System.Windows.Forms.Label
    Friend WithEvents _HdisplayTown As System.Windows.Forms.Label
    Friend WithEvents _HdisplayCity As System.Windows.Forms.Label
    Friend WithEvents _HdisplayPref As System.Windows.Forms.Label
    Friend WithEvents _adressNumber As System.Windows.Forms.TextBox
    Friend WithEvents _adressTown As System.Windows.Forms.TextBox
    Friend WithEvents _adressCity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _memo As System.Windows.Forms.TextBox
    Friend WithEvents _HMemo As System.Windows.Forms.Label
    Friend WithEvents _otherItem As System.Windows.Forms.TextBox
    Friend WithEvents _HOtherItem As System.Windows.Forms.Label
    Friend WithEvents _TUnitAmount As System.Windows.Forms.Label
    Friend WithEvents _unitAmount As System.Windows.Forms.TextBox
    Friend WithEvents _HUnitAmount As System.Windows.Forms.Label
    Friend WithEvents _HCityPlanArea As System.Windows.Forms.Label
    Friend WithEvents _Hdisplay As System.Windows.Forms.Label
    Friend WithEvents _HAdress As System.Windows.Forms.Label
    Friend WithEvents _allPanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _TIssue As System.Windows.Forms.Label
    Friend WithEvents _issueBranchTo As System.Windows.Forms.TextBox
    Friend WithEvents _HFromTo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _issueBranchFrom As System.Windows.Forms.TextBox
    Friend WithEvents _issueNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents _HIssue As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _issueNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents _issueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _HIssueDate As System.Windows.Forms.Label
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _verifiedDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _endDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _startDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _hiddenContainerPanel As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _issueBodyName As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _issueBody As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _verifiedNameComboBox As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _verifiedComboBox As ZALLALOR.WheelEventCancelComboBox
End Class
End Namespace
