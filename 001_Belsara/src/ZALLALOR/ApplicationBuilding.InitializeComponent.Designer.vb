Namespace ZALLALOR
Partial Class ApplicationBuilding
    Inherits WorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。   
    'コード エディターを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._areaOwnedHousePanel = New System.Windows.Forms.Panel()
        Me._areaOwnedHouseLabel = New System.Windows.Forms.Label()
        Me._areaOwnedHouseCheckBox = New System.Windows.Forms.CheckBox()
        Me._noAreaOwnedHouseCheckBox = New System.Windows.Forms.CheckBox()
        Me._ChgMaetargetAmount = New System.Windows.Forms.Label()
        Me._ChgMaeTTargetAmount = New System.Windows.Forms.Label()
        Me._ChgMaeHTargetAmount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me._name = New System.Windows.Forms.TextBox()
        Me._HName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._houseTerrace = New System.Windows.Forms.CheckBox()
        Me._houseApartment = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._multiSelectableLabel = New System.Windows.Forms.Label()
        Me._displayPref = New ZALLALOR.WheelEventCancelComboBox()
        Me._adressPref = New ZALLALOR.WheelEventCancelComboBox()
        Me._dummyLabel = New System.Windows.Forms.Label()
        Me._displayNumber = New System.Windows.Forms.TextBox()
        Me._displayTown = New System.Windows.Forms.TextBox()
        Me._displayCity = New System.Windows.Forms.TextBox()
        Me._HdisplayNumber = New System.Windows.Forms.Label()
        Me._HdisplayTown = New System.Windows.Forms.Label()
        Me._HdisplayCity = New System.Windows.Forms.Label()
        Me._HdisplayPref = New System.Windows.Forms.Label()
        Me._adressNumber = New System.Windows.Forms.TextBox()
        Me._adressTown = New System.Windows.Forms.TextBox()
        Me._adressCity = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._relation4 = New System.Windows.Forms.CheckBox()
        Me._relation3 = New System.Windows.Forms.CheckBox()
        Me._relation2 = New System.Windows.Forms.CheckBox()
        Me._relation1 = New System.Windows.Forms.CheckBox()
        Me._disasterPrevention3 = New System.Windows.Forms.CheckBox()
        Me._disasterPrevention2 = New System.Windows.Forms.CheckBox()
        Me._disasterPrevention1 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea3 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea2 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea13 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea12 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea11 = New System.Windows.Forms.CheckBox()
        Me._cityPlanArea1 = New System.Windows.Forms.CheckBox()
        Me._memo = New System.Windows.Forms.TextBox()
        Me._HMemo = New System.Windows.Forms.Label()
        Me._otherItem = New System.Windows.Forms.TextBox()
        Me._HOtherItem = New System.Windows.Forms.Label()
        Me._HRelation = New System.Windows.Forms.Label()
        Me._HAPartOf = New System.Windows.Forms.Label()
        Me._aPartOf = New ZALLALOR.WheelEventCancelComboBox()
        Me._structure = New ZALLALOR.WheelEventCancelComboBox()
        Me._HStructure = New System.Windows.Forms.Label()
        Me._TLowerFloor = New System.Windows.Forms.Label()
        Me._lowerFloor = New System.Windows.Forms.TextBox()
        Me._HLowerFloor = New System.Windows.Forms.Label()
        Me._TUpperFloor = New System.Windows.Forms.Label()
        Me._upperFloor = New System.Windows.Forms.TextBox()
        Me._HUpperFloor = New System.Windows.Forms.Label()
        Me._HFloor = New System.Windows.Forms.Label()
        Me._TCaughtHeight = New System.Windows.Forms.Label()
        Me._caughtHeight = New System.Windows.Forms.TextBox()
        Me._HCaughtHeight = New System.Windows.Forms.Label()
        Me._TTatalHeight = New System.Windows.Forms.Label()
        Me._tatalHeight = New System.Windows.Forms.TextBox()
        Me._HTatalHeight = New System.Windows.Forms.Label()
        Me._HHeight = New System.Windows.Forms.Label()
        Me._TTargetAmount = New System.Windows.Forms.Label()
        Me._targetAmount = New System.Windows.Forms.TextBox()
        Me._HTargetAmount = New System.Windows.Forms.Label()
        Me._TUnitAmount = New System.Windows.Forms.Label()
        Me._unitAmount = New System.Windows.Forms.TextBox()
        Me._HUnitAmount = New System.Windows.Forms.Label()
        Me._HAmount = New System.Windows.Forms.Label()
        Me._TTotalArea = New System.Windows.Forms.Label()
        Me._totalArea = New System.Windows.Forms.TextBox()
        Me._HTotalArea = New System.Windows.Forms.Label()
        Me._TConstructionArea = New System.Windows.Forms.Label()
        Me._constructionArea = New System.Windows.Forms.TextBox()
        Me._HConstructionArea = New System.Windows.Forms.Label()
        Me._HConstructionMethod = New System.Windows.Forms.Label()
        Me._TLotArea = New System.Windows.Forms.Label()
        Me._lotArea = New System.Windows.Forms.TextBox()
        Me._HLotArea = New System.Windows.Forms.Label()
        Me._HDisasterPrevention = New System.Windows.Forms.Label()
        Me._HCityPlanArea = New System.Windows.Forms.Label()
        Me._Hdisplay = New System.Windows.Forms.Label()
        Me._HAdress = New System.Windows.Forms.Label()
        Me._cityPlanAreaBase = New System.Windows.Forms.Label()
        Me._ChgAtoHUnitAmount = New System.Windows.Forms.Label()
        Me._ChgAtoHTargetAmount = New System.Windows.Forms.Label()
        Me.tipsForBuilding = New System.Windows.Forms.ToolTip(Me.components)
        Me._areaOwnedHouseExplanationLabel = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._areaOwnedHousePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._areaOwnedHouseExplanationLabel)
        Me._workAreaPanel.Controls.Add(Me._areaOwnedHousePanel)
        Me._workAreaPanel.Controls.Add(Me._ChgMaetargetAmount)
        Me._workAreaPanel.Controls.Add(Me._ChgMaeTTargetAmount)
        Me._workAreaPanel.Controls.Add(Me._ChgMaeHTargetAmount)
        Me._workAreaPanel.Controls.Add(Me.Label1)
        Me._workAreaPanel.Controls.Add(Me.Label29)
        Me._workAreaPanel.Controls.Add(Me._name)
        Me._workAreaPanel.Controls.Add(Me._HName)
        Me._workAreaPanel.Controls.Add(Me.Label6)
        Me._workAreaPanel.Controls.Add(Me._houseTerrace)
        Me._workAreaPanel.Controls.Add(Me._houseApartment)
        Me._workAreaPanel.Controls.Add(Me.Label13)
        Me._workAreaPanel.Controls.Add(Me._multiSelectableLabel)
        Me._workAreaPanel.Controls.Add(Me._displayPref)
        Me._workAreaPanel.Controls.Add(Me._adressPref)
        Me._workAreaPanel.Controls.Add(Me._dummyLabel)
        Me._workAreaPanel.Controls.Add(Me._displayNumber)
        Me._workAreaPanel.Controls.Add(Me._displayTown)
        Me._workAreaPanel.Controls.Add(Me._displayCity)
        Me._workAreaPanel.Controls.Add(Me._HdisplayNumber)
        Me._workAreaPanel.Controls.Add(Me._HdisplayTown)
        Me._workAreaPanel.Controls.Add(Me._HdisplayCity)
        Me._workAreaPanel.Controls.Add(Me._HdisplayPref)
        Me._workAreaPanel.Controls.Add(Me._adressNumber)
        Me._workAreaPanel.Controls.Add(Me._adressTown)
        Me._workAreaPanel.Controls.Add(Me._adressCity)
        Me._workAreaPanel.Controls.Add(Me.Label5)
        Me._workAreaPanel.Controls.Add(Me.Label4)
        Me._workAreaPanel.Controls.Add(Me.Label3)
        Me._workAreaPanel.Controls.Add(Me.Label2)
        Me._workAreaPanel.Controls.Add(Me._relation4)
        Me._workAreaPanel.Controls.Add(Me._relation3)
        Me._workAreaPanel.Controls.Add(Me._relation2)
        Me._workAreaPanel.Controls.Add(Me._relation1)
        Me._workAreaPanel.Controls.Add(Me._disasterPrevention3)
        Me._workAreaPanel.Controls.Add(Me._disasterPrevention2)
        Me._workAreaPanel.Controls.Add(Me._disasterPrevention1)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea3)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea2)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea13)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea12)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea11)
        Me._workAreaPanel.Controls.Add(Me._cityPlanArea1)
        Me._workAreaPanel.Controls.Add(Me._memo)
        Me._workAreaPanel.Controls.Add(Me._HMemo)
        Me._workAreaPanel.Controls.Add(Me._otherItem)
        Me._workAreaPanel.Controls.Add(Me._HOtherItem)
        Me._workAreaPanel.Controls.Add(Me._HRelation)
        Me._workAreaPanel.Controls.Add(Me._HAPartOf)
        Me._workAreaPanel.Controls.Add(Me._aPartOf)
        Me._workAreaPanel.Controls.Add(Me._structure)
        Me._workAreaPanel.Controls.Add(Me._HStructure)
        Me._workAreaPanel.Controls.Add(Me._TLowerFloor)
        Me._workAreaPanel.Controls.Add(Me._lowerFloor)
        Me._workAreaPanel.Controls.Add(Me._HLowerFloor)
        Me._workAreaPanel.Controls.Add(Me._TUpperFloor)
        Me._workAreaPanel.Controls.Add(Me._upperFloor)
        Me._workAreaPanel.Controls.Add(Me._HUpperFloor)
        Me._workAreaPanel.Controls.Add(Me._HFloor)
        Me._workAreaPanel.Controls.Add(Me._TCaughtHeight)
        Me._workAreaPanel.Controls.Add(Me._caughtHeight)
        Me._workAreaPanel.Controls.Add(Me._HCaughtHeight)
        Me._workAreaPanel.Controls.Add(Me._TTatalHeight)
        Me._workAreaPanel.Controls.Add(Me._tatalHeight)
        Me._workAreaPanel.Controls.Add(Me._HTatalHeight)
        Me._workAreaPanel.Controls.Add(Me._HHeight)
        Me._workAreaPanel.Controls.Add(Me._TTargetAmount)
        Me._workAreaPanel.Controls.Add(Me._targetAmount)
        Me._workAreaPanel.Controls.Add(Me._HTargetAmount)
        Me._workAreaPanel.Controls.Add(Me._TUnitAmount)
        Me._workAreaPanel.Controls.Add(Me._unitAmount)
        Me._workAreaPanel.Controls.Add(Me._HUnitAmount)
        Me._workAreaPanel.Controls.Add(Me._HAmount)
        Me._workAreaPanel.Controls.Add(Me._TTotalArea)
        Me._workAreaPanel.Controls.Add(Me._totalArea)
        Me._workAreaPanel.Controls.Add(Me._HTotalArea)
        Me._workAreaPanel.Controls.Add(Me._TConstructionArea)
        Me._workAreaPanel.Controls.Add(Me._constructionArea)
        Me._workAreaPanel.Controls.Add(Me._HConstructionArea)
        Me._workAreaPanel.Controls.Add(Me._HConstructionMethod)
        Me._workAreaPanel.Controls.Add(Me._TLotArea)
        Me._workAreaPanel.Controls.Add(Me._lotArea)
        Me._workAreaPanel.Controls.Add(Me._HLotArea)
        Me._workAreaPanel.Controls.Add(Me._HDisasterPrevention)
        Me._workAreaPanel.Controls.Add(Me._HCityPlanArea)
        Me._workAreaPanel.Controls.Add(Me._Hdisplay)
        Me._workAreaPanel.Controls.Add(Me._HAdress)
        Me._workAreaPanel.Controls.Add(Me._cityPlanAreaBase)
        Me._workAreaPanel.Controls.Add(Me._ChgAtoHUnitAmount)
        Me._workAreaPanel.Controls.Add(Me._ChgAtoHTargetAmount)
        Me._workAreaPanel.Location = New System.Drawing.Point(8, 9)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(707, 812)
        Me._workAreaPanel.TabIndex = 0
        '
        '_areaOwnedHousePanel
        '
        Me._areaOwnedHousePanel.Controls.Add(Me._areaOwnedHouseLabel)
        Me._areaOwnedHousePanel.Controls.Add(Me._areaOwnedHouseCheckBox)
        Me._areaOwnedHousePanel.Controls.Add(Me._noAreaOwnedHouseCheckBox)
        Me._areaOwnedHousePanel.Location = New System.Drawing.Point(376, 736)
        Me._areaOwnedHousePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._areaOwnedHousePanel.Name = "_areaOwnedHousePanel"
        Me._areaOwnedHousePanel.Size = New System.Drawing.Size(319, 24)
        Me._areaOwnedHousePanel.TabIndex = 269
        '
        '_areaOwnedHouseLabel
        '
        Me._areaOwnedHouseLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._areaOwnedHouseLabel.Location = New System.Drawing.Point(4, 3)
        Me._areaOwnedHouseLabel.Margin = New System.Windows.Forms.Padding(0)
        Me._areaOwnedHouseLabel.Name = "_areaOwnedHouseLabel"
        Me._areaOwnedHouseLabel.Size = New System.Drawing.Size(210, 20)
        Me._areaOwnedHouseLabel.TabIndex = 267
        Me._areaOwnedHouseLabel.Text = "【区分所有住宅の該当の有無】"
        Me._areaOwnedHouseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_areaOwnedHouseCheckBox
        '
        Me._areaOwnedHouseCheckBox.AutoSize = True
        Me._areaOwnedHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._areaOwnedHouseCheckBox.Location = New System.Drawing.Point(276, 6)
        Me._areaOwnedHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._areaOwnedHouseCheckBox.Name = "_areaOwnedHouseCheckBox"
        Me._areaOwnedHouseCheckBox.Size = New System.Drawing.Size(36, 16)
        Me._areaOwnedHouseCheckBox.TabIndex = 4
        Me._areaOwnedHouseCheckBox.TabStop = False
        Me._areaOwnedHouseCheckBox.Text = "有"
        Me._areaOwnedHouseCheckBox.UseVisualStyleBackColor = False
        '
        '_noAreaOwnedHouseCheckBox
        '
        Me._noAreaOwnedHouseCheckBox.AutoSize = True
        Me._noAreaOwnedHouseCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._noAreaOwnedHouseCheckBox.Location = New System.Drawing.Point(217, 6)
        Me._noAreaOwnedHouseCheckBox.Margin = New System.Windows.Forms.Padding(0)
        Me._noAreaOwnedHouseCheckBox.Name = "_noAreaOwnedHouseCheckBox"
        Me._noAreaOwnedHouseCheckBox.Size = New System.Drawing.Size(36, 16)
        Me._noAreaOwnedHouseCheckBox.TabIndex = 3
        Me._noAreaOwnedHouseCheckBox.TabStop = False
        Me._noAreaOwnedHouseCheckBox.Text = "無"
        Me._noAreaOwnedHouseCheckBox.UseVisualStyleBackColor = True
        '
        '_ChgMaetargetAmount
        '
        Me._ChgMaetargetAmount.Location = New System.Drawing.Point(438, 501)
        Me._ChgMaetargetAmount.Name = "_ChgMaetargetAmount"
        Me._ChgMaetargetAmount.Size = New System.Drawing.Size(37, 18)
        Me._ChgMaetargetAmount.TabIndex = 264
        Me._ChgMaetargetAmount.Text = "999"
        Me._ChgMaetargetAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._ChgMaetargetAmount.Visible = False
        '
        '_ChgMaeTTargetAmount
        '
        Me._ChgMaeTTargetAmount.AutoSize = True
        Me._ChgMaeTTargetAmount.Location = New System.Drawing.Point(479, 501)
        Me._ChgMaeTTargetAmount.Name = "_ChgMaeTTargetAmount"
        Me._ChgMaeTTargetAmount.Size = New System.Drawing.Size(17, 12)
        Me._ChgMaeTTargetAmount.TabIndex = 264
        Me._ChgMaeTTargetAmount.Text = "戸"
        Me._ChgMaeTTargetAmount.Visible = False
        '
        '_ChgMaeHTargetAmount
        '
        Me._ChgMaeHTargetAmount.AutoSize = True
        Me._ChgMaeHTargetAmount.Location = New System.Drawing.Point(315, 501)
        Me._ChgMaeHTargetAmount.Name = "_ChgMaeHTargetAmount"
        Me._ChgMaeHTargetAmount.Size = New System.Drawing.Size(119, 12)
        Me._ChgMaeHTargetAmount.TabIndex = 262
        Me._ChgMaeHTargetAmount.Text = "変更前評価対象住戸："
        Me._ChgMaeHTargetAmount.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(161, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(425, 12)
        Me.Label1.TabIndex = 258
        Me.Label1.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(161, 209)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(425, 12)
        Me.Label29.TabIndex = 258
        Me.Label29.Text = "※住所は都道府県、市区郡、区町村、番地それぞれの欄に入力してください。"
        '
        '_name
        '
        Me._name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._name.Location = New System.Drawing.Point(83, 11)
        Me._name.MaxLength = 120
        Me._name.Name = "_name"
        Me._name.Size = New System.Drawing.Size(405, 19)
        Me._name.TabIndex = 2
        '
        '_HName
        '
        Me._HName.AutoSize = True
        Me._HName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._HName.Location = New System.Drawing.Point(6, 14)
        Me._HName.Name = "_HName"
        Me._HName.Size = New System.Drawing.Size(71, 12)
        Me._HName.TabIndex = 1
        Me._HName.Text = "建築物名称："
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(12, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 25)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "※未決定の場合　は空欄とする"
        '
        '_houseTerrace
        '
        Me._houseTerrace.AutoSize = True
        Me._houseTerrace.BackColor = System.Drawing.SystemColors.Control
        Me._houseTerrace.Location = New System.Drawing.Point(201, 409)
        Me._houseTerrace.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._houseTerrace.Name = "_houseTerrace"
        Me._houseTerrace.Size = New System.Drawing.Size(48, 16)
        Me._houseTerrace.TabIndex = 39
        Me._houseTerrace.Text = "長屋"
        Me._houseTerrace.UseVisualStyleBackColor = False
        '
        '_houseApartment
        '
        Me._houseApartment.AutoSize = True
        Me._houseApartment.BackColor = System.Drawing.SystemColors.Control
        Me._houseApartment.Location = New System.Drawing.Point(108, 409)
        Me._houseApartment.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._houseApartment.Name = "_houseApartment"
        Me._houseApartment.Size = New System.Drawing.Size(72, 16)
        Me._houseApartment.TabIndex = 38
        Me._houseApartment.Text = "共同住宅"
        Me._houseApartment.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Green
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(19, 686)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 16)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "複数選択可"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_multiSelectableLabel
        '
        Me._multiSelectableLabel.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel.Location = New System.Drawing.Point(19, 347)
        Me._multiSelectableLabel.Name = "_multiSelectableLabel"
        Me._multiSelectableLabel.Size = New System.Drawing.Size(66, 16)
        Me._multiSelectableLabel.TabIndex = 31
        Me._multiSelectableLabel.Text = "複数選択可"
        Me._multiSelectableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_displayPref
        '
        Me._displayPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._displayPref.FormattingEnabled = True
        Me._displayPref.Items.AddRange(New Object() {"鉄筋コンクリート造", "鉄骨造用", "木造軸組・枠組壁工法用"})
        Me._displayPref.Location = New System.Drawing.Point(163, 139)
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
        Me._adressPref.Location = New System.Drawing.Point(162, 52)
        Me._adressPref.Name = "_adressPref"
        Me._adressPref.Size = New System.Drawing.Size(115, 20)
        Me._adressPref.TabIndex = 5
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.SystemColors.Control
        Me._dummyLabel.Location = New System.Drawing.Point(6, 796)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 81
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        '_displayNumber
        '
        Me._displayNumber.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayNumber.Location = New System.Drawing.Point(162, 187)
        Me._displayNumber.MaxLength = 190
        Me._displayNumber.Name = "_displayNumber"
        Me._displayNumber.Size = New System.Drawing.Size(533, 19)
        Me._displayNumber.TabIndex = 21
        '
        '_displayTown
        '
        Me._displayTown.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayTown.Location = New System.Drawing.Point(162, 164)
        Me._displayTown.MaxLength = 40
        Me._displayTown.Name = "_displayTown"
        Me._displayTown.Size = New System.Drawing.Size(249, 19)
        Me._displayTown.TabIndex = 19
        '
        '_displayCity
        '
        Me._displayCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._displayCity.Location = New System.Drawing.Point(339, 139)
        Me._displayCity.MaxLength = 16
        Me._displayCity.Name = "_displayCity"
        Me._displayCity.Size = New System.Drawing.Size(106, 19)
        Me._displayCity.TabIndex = 17
        '
        '_HdisplayNumber
        '
        Me._HdisplayNumber.AutoSize = True
        Me._HdisplayNumber.Location = New System.Drawing.Point(127, 190)
        Me._HdisplayNumber.Name = "_HdisplayNumber"
        Me._HdisplayNumber.Size = New System.Drawing.Size(29, 12)
        Me._HdisplayNumber.TabIndex = 20
        Me._HdisplayNumber.Text = "番地"
        '
        '_HdisplayTown
        '
        Me._HdisplayTown.AutoSize = True
        Me._HdisplayTown.Location = New System.Drawing.Point(115, 167)
        Me._HdisplayTown.Name = "_HdisplayTown"
        Me._HdisplayTown.Size = New System.Drawing.Size(41, 12)
        Me._HdisplayTown.TabIndex = 18
        Me._HdisplayTown.Text = "区町村"
        '
        '_HdisplayCity
        '
        Me._HdisplayCity.AutoSize = True
        Me._HdisplayCity.Location = New System.Drawing.Point(292, 142)
        Me._HdisplayCity.Name = "_HdisplayCity"
        Me._HdisplayCity.Size = New System.Drawing.Size(41, 12)
        Me._HdisplayCity.TabIndex = 16
        Me._HdisplayCity.Text = "市区郡"
        '
        '_HdisplayPref
        '
        Me._HdisplayPref.AutoSize = True
        Me._HdisplayPref.Location = New System.Drawing.Point(103, 142)
        Me._HdisplayPref.Name = "_HdisplayPref"
        Me._HdisplayPref.Size = New System.Drawing.Size(53, 12)
        Me._HdisplayPref.TabIndex = 14
        Me._HdisplayPref.Text = "都道府県"
        '
        '_adressNumber
        '
        Me._adressNumber.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressNumber.Location = New System.Drawing.Point(162, 100)
        Me._adressNumber.MaxLength = 190
        Me._adressNumber.Name = "_adressNumber"
        Me._adressNumber.Size = New System.Drawing.Size(533, 19)
        Me._adressNumber.TabIndex = 11
        '
        '_adressTown
        '
        Me._adressTown.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressTown.Location = New System.Drawing.Point(162, 77)
        Me._adressTown.MaxLength = 40
        Me._adressTown.Name = "_adressTown"
        Me._adressTown.Size = New System.Drawing.Size(249, 19)
        Me._adressTown.TabIndex = 9
        '
        '_adressCity
        '
        Me._adressCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._adressCity.Location = New System.Drawing.Point(339, 52)
        Me._adressCity.MaxLength = 16
        Me._adressCity.Name = "_adressCity"
        Me._adressCity.Size = New System.Drawing.Size(106, 19)
        Me._adressCity.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(127, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "番地"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(115, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "区町村"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(292, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "市区郡"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "都道府県"
        '
        '_relation4
        '
        Me._relation4.AutoSize = True
        Me._relation4.BackColor = System.Drawing.SystemColors.Control
        Me._relation4.Location = New System.Drawing.Point(354, 686)
        Me._relation4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._relation4.Name = "_relation4"
        Me._relation4.Size = New System.Drawing.Size(72, 16)
        Me._relation4.TabIndex = 76
        Me._relation4.Text = "分譲住宅"
        Me._relation4.UseVisualStyleBackColor = False
        '
        '_relation3
        '
        Me._relation3.AutoSize = True
        Me._relation3.BackColor = System.Drawing.SystemColors.Control
        Me._relation3.Location = New System.Drawing.Point(260, 686)
        Me._relation3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._relation3.Name = "_relation3"
        Me._relation3.Size = New System.Drawing.Size(72, 16)
        Me._relation3.TabIndex = 75
        Me._relation3.Text = "給与住宅"
        Me._relation3.UseVisualStyleBackColor = False
        '
        '_relation2
        '
        Me._relation2.AutoSize = True
        Me._relation2.BackColor = System.Drawing.SystemColors.Control
        Me._relation2.Location = New System.Drawing.Point(180, 686)
        Me._relation2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._relation2.Name = "_relation2"
        Me._relation2.Size = New System.Drawing.Size(48, 16)
        Me._relation2.TabIndex = 74
        Me._relation2.Text = "貸家"
        Me._relation2.UseVisualStyleBackColor = False
        '
        '_relation1
        '
        Me._relation1.AutoSize = True
        Me._relation1.BackColor = System.Drawing.SystemColors.Control
        Me._relation1.Location = New System.Drawing.Point(105, 686)
        Me._relation1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._relation1.Name = "_relation1"
        Me._relation1.Size = New System.Drawing.Size(48, 16)
        Me._relation1.TabIndex = 73
        Me._relation1.Text = "持家"
        Me._relation1.UseVisualStyleBackColor = False
        '
        '_disasterPrevention3
        '
        Me._disasterPrevention3.AutoSize = True
        Me._disasterPrevention3.BackColor = System.Drawing.SystemColors.Control
        Me._disasterPrevention3.Location = New System.Drawing.Point(311, 347)
        Me._disasterPrevention3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._disasterPrevention3.Name = "_disasterPrevention3"
        Me._disasterPrevention3.Size = New System.Drawing.Size(67, 16)
        Me._disasterPrevention3.TabIndex = 34
        Me._disasterPrevention3.Text = "指定なし"
        Me._disasterPrevention3.UseVisualStyleBackColor = False
        '
        '_disasterPrevention2
        '
        Me._disasterPrevention2.AutoSize = True
        Me._disasterPrevention2.BackColor = System.Drawing.SystemColors.Control
        Me._disasterPrevention2.Location = New System.Drawing.Point(201, 347)
        Me._disasterPrevention2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._disasterPrevention2.Name = "_disasterPrevention2"
        Me._disasterPrevention2.Size = New System.Drawing.Size(84, 16)
        Me._disasterPrevention2.TabIndex = 33
        Me._disasterPrevention2.Text = "準防火地域"
        Me._disasterPrevention2.UseVisualStyleBackColor = False
        '
        '_disasterPrevention1
        '
        Me._disasterPrevention1.AutoSize = True
        Me._disasterPrevention1.BackColor = System.Drawing.SystemColors.Control
        Me._disasterPrevention1.Location = New System.Drawing.Point(108, 347)
        Me._disasterPrevention1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._disasterPrevention1.Name = "_disasterPrevention1"
        Me._disasterPrevention1.Size = New System.Drawing.Size(72, 16)
        Me._disasterPrevention1.TabIndex = 32
        Me._disasterPrevention1.Text = "防火地域"
        Me._disasterPrevention1.UseVisualStyleBackColor = False
        '
        '_cityPlanArea3
        '
        Me._cityPlanArea3.AutoSize = True
        Me._cityPlanArea3.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea3.Location = New System.Drawing.Point(108, 297)
        Me._cityPlanArea3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cityPlanArea3.Name = "_cityPlanArea3"
        Me._cityPlanArea3.Size = New System.Drawing.Size(214, 16)
        Me._cityPlanArea3.TabIndex = 29
        Me._cityPlanArea3.Text = "都市計画区域及び準都市計画区域外"
        Me._cityPlanArea3.UseVisualStyleBackColor = False
        '
        '_cityPlanArea2
        '
        Me._cityPlanArea2.AutoSize = True
        Me._cityPlanArea2.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea2.Location = New System.Drawing.Point(108, 275)
        Me._cityPlanArea2.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._cityPlanArea2.Name = "_cityPlanArea2"
        Me._cityPlanArea2.Size = New System.Drawing.Size(120, 16)
        Me._cityPlanArea2.TabIndex = 28
        Me._cityPlanArea2.Text = "準都市計画区域内"
        Me._cityPlanArea2.UseVisualStyleBackColor = False
        '
        '_cityPlanArea13
        '
        Me._cityPlanArea13.AutoSize = True
        Me._cityPlanArea13.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea13.Location = New System.Drawing.Point(356, 253)
        Me._cityPlanArea13.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cityPlanArea13.Name = "_cityPlanArea13"
        Me._cityPlanArea13.Size = New System.Drawing.Size(108, 16)
        Me._cityPlanArea13.TabIndex = 27
        Me._cityPlanArea13.Text = "区域区分未設定"
        Me._cityPlanArea13.UseVisualStyleBackColor = False
        '
        '_cityPlanArea12
        '
        Me._cityPlanArea12.AutoSize = True
        Me._cityPlanArea12.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea12.Location = New System.Drawing.Point(232, 253)
        Me._cityPlanArea12.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cityPlanArea12.Name = "_cityPlanArea12"
        Me._cityPlanArea12.Size = New System.Drawing.Size(108, 16)
        Me._cityPlanArea12.TabIndex = 26
        Me._cityPlanArea12.Text = "市街化調整区域"
        Me._cityPlanArea12.UseVisualStyleBackColor = False
        '
        '_cityPlanArea11
        '
        Me._cityPlanArea11.AutoSize = True
        Me._cityPlanArea11.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea11.Location = New System.Drawing.Point(132, 253)
        Me._cityPlanArea11.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cityPlanArea11.Name = "_cityPlanArea11"
        Me._cityPlanArea11.Size = New System.Drawing.Size(84, 16)
        Me._cityPlanArea11.TabIndex = 25
        Me._cityPlanArea11.Text = "市街化区域"
        Me._cityPlanArea11.UseVisualStyleBackColor = False
        '
        '_cityPlanArea1
        '
        Me._cityPlanArea1.AutoSize = True
        Me._cityPlanArea1.BackColor = System.Drawing.SystemColors.Control
        Me._cityPlanArea1.Location = New System.Drawing.Point(108, 231)
        Me._cityPlanArea1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._cityPlanArea1.Name = "_cityPlanArea1"
        Me._cityPlanArea1.Size = New System.Drawing.Size(108, 16)
        Me._cityPlanArea1.TabIndex = 23
        Me._cityPlanArea1.Text = "都市計画区域内"
        Me._cityPlanArea1.UseVisualStyleBackColor = False
        '
        '_memo
        '
        Me._memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._memo.Location = New System.Drawing.Point(376, 761)
        Me._memo.MaxLength = 256
        Me._memo.Multiline = True
        Me._memo.Name = "_memo"
        Me._memo.Size = New System.Drawing.Size(319, 35)
        Me._memo.TabIndex = 80
        '
        '_HMemo
        '
        Me._HMemo.AutoSize = True
        Me._HMemo.Location = New System.Drawing.Point(352, 715)
        Me._HMemo.Name = "_HMemo"
        Me._HMemo.Size = New System.Drawing.Size(59, 12)
        Me._HMemo.TabIndex = 79
        Me._HMemo.Text = "１２．備考："
        '
        '_otherItem
        '
        Me._otherItem.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._otherItem.Location = New System.Drawing.Point(26, 736)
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
        Me._HOtherItem.Location = New System.Drawing.Point(6, 715)
        Me._HOtherItem.Name = "_HOtherItem"
        Me._HOtherItem.Size = New System.Drawing.Size(124, 12)
        Me._HOtherItem.TabIndex = 77
        Me._HOtherItem.Text = "１１．その他必要な事項："
        '
        '_HRelation
        '
        Me._HRelation.AutoSize = True
        Me._HRelation.Location = New System.Drawing.Point(6, 672)
        Me._HRelation.Name = "_HRelation"
        Me._HRelation.Size = New System.Drawing.Size(83, 12)
        Me._HRelation.TabIndex = 71
        Me._HRelation.Text = "１０．利用関係："
        '
        '_HAPartOf
        '
        Me._HAPartOf.AutoSize = True
        Me._HAPartOf.Location = New System.Drawing.Point(236, 628)
        Me._HAPartOf.Name = "_HAPartOf"
        Me._HAPartOf.Size = New System.Drawing.Size(51, 12)
        Me._HAPartOf.TabIndex = 69
        Me._HAPartOf.Text = "　　一部："
        '
        '_aPartOf
        '
        Me._aPartOf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._aPartOf.FormattingEnabled = True
        Me._aPartOf.Items.AddRange(New Object() {"鉄筋コンクリート造", "鉄骨造用", "木造軸組・枠組壁工法用"})
        Me._aPartOf.Location = New System.Drawing.Point(293, 625)
        Me._aPartOf.Name = "_aPartOf"
        Me._aPartOf.Size = New System.Drawing.Size(115, 20)
        Me._aPartOf.TabIndex = 70
        '
        '_structure
        '
        Me._structure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._structure.FormattingEnabled = True
        Me._structure.Items.AddRange(New Object() {"鉄筋コンクリート造", "鉄骨造用", "木造軸組・枠組壁工法用"})
        Me._structure.Location = New System.Drawing.Point(106, 625)
        Me._structure.Name = "_structure"
        Me._structure.Size = New System.Drawing.Size(115, 20)
        Me._structure.TabIndex = 68
        '
        '_HStructure
        '
        Me._HStructure.AutoSize = True
        Me._HStructure.Location = New System.Drawing.Point(6, 628)
        Me._HStructure.Name = "_HStructure"
        Me._HStructure.Size = New System.Drawing.Size(51, 12)
        Me._HStructure.TabIndex = 67
        Me._HStructure.Text = "　　構造："
        '
        '_TLowerFloor
        '
        Me._TLowerFloor.AutoSize = True
        Me._TLowerFloor.Location = New System.Drawing.Point(311, 600)
        Me._TLowerFloor.Name = "_TLowerFloor"
        Me._TLowerFloor.Size = New System.Drawing.Size(17, 12)
        Me._TLowerFloor.TabIndex = 66
        Me._TLowerFloor.Text = "階"
        '
        '_lowerFloor
        '
        Me._lowerFloor.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._lowerFloor.Location = New System.Drawing.Point(266, 597)
        Me._lowerFloor.MaxLength = 3
        Me._lowerFloor.Name = "_lowerFloor"
        Me._lowerFloor.Size = New System.Drawing.Size(37, 19)
        Me._lowerFloor.TabIndex = 65
        Me._lowerFloor.Text = "99"
        Me._lowerFloor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HLowerFloor
        '
        Me._HLowerFloor.AutoSize = True
        Me._HLowerFloor.Location = New System.Drawing.Point(226, 600)
        Me._HLowerFloor.Name = "_HLowerFloor"
        Me._HLowerFloor.Size = New System.Drawing.Size(35, 12)
        Me._HLowerFloor.TabIndex = 64
        Me._HLowerFloor.Text = "地下："
        '
        '_TUpperFloor
        '
        Me._TUpperFloor.AutoSize = True
        Me._TUpperFloor.Location = New System.Drawing.Point(192, 600)
        Me._TUpperFloor.Name = "_TUpperFloor"
        Me._TUpperFloor.Size = New System.Drawing.Size(17, 12)
        Me._TUpperFloor.TabIndex = 63
        Me._TUpperFloor.Text = "階"
        '
        '_upperFloor
        '
        Me._upperFloor.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._upperFloor.Location = New System.Drawing.Point(149, 597)
        Me._upperFloor.MaxLength = 3
        Me._upperFloor.Name = "_upperFloor"
        Me._upperFloor.Size = New System.Drawing.Size(37, 19)
        Me._upperFloor.TabIndex = 62
        Me._upperFloor.Text = "100"
        Me._upperFloor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HUpperFloor
        '
        Me._HUpperFloor.AutoSize = True
        Me._HUpperFloor.Location = New System.Drawing.Point(106, 600)
        Me._HUpperFloor.Name = "_HUpperFloor"
        Me._HUpperFloor.Size = New System.Drawing.Size(35, 12)
        Me._HUpperFloor.TabIndex = 61
        Me._HUpperFloor.Text = "地上："
        '
        '_HFloor
        '
        Me._HFloor.AutoSize = True
        Me._HFloor.Location = New System.Drawing.Point(6, 587)
        Me._HFloor.Name = "_HFloor"
        Me._HFloor.Size = New System.Drawing.Size(45, 12)
        Me._HFloor.TabIndex = 60
        Me._HFloor.Text = "　　階数"
        '
        '_TCaughtHeight
        '
        Me._TCaughtHeight.AutoSize = True
        Me._TCaughtHeight.Location = New System.Drawing.Point(364, 563)
        Me._TCaughtHeight.Name = "_TCaughtHeight"
        Me._TCaughtHeight.Size = New System.Drawing.Size(16, 12)
        Me._TCaughtHeight.TabIndex = 59
        Me._TCaughtHeight.Text = "ｍ"
        '
        '_caughtHeight
        '
        Me._caughtHeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._caughtHeight.Location = New System.Drawing.Point(310, 560)
        Me._caughtHeight.MaxLength = 7
        Me._caughtHeight.Name = "_caughtHeight"
        Me._caughtHeight.Size = New System.Drawing.Size(48, 19)
        Me._caughtHeight.TabIndex = 58
        Me._caughtHeight.Text = "999.999"
        Me._caughtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HCaughtHeight
        '
        Me._HCaughtHeight.AutoSize = True
        Me._HCaughtHeight.Location = New System.Drawing.Point(200, 563)
        Me._HCaughtHeight.Name = "_HCaughtHeight"
        Me._HCaughtHeight.Size = New System.Drawing.Size(103, 12)
        Me._HCaughtHeight.TabIndex = 57
        Me._HCaughtHeight.Text = "　　最高の軒の高さ："
        '
        '_TTatalHeight
        '
        Me._TTatalHeight.AutoSize = True
        Me._TTatalHeight.Location = New System.Drawing.Point(161, 563)
        Me._TTatalHeight.Name = "_TTatalHeight"
        Me._TTatalHeight.Size = New System.Drawing.Size(16, 12)
        Me._TTatalHeight.TabIndex = 56
        Me._TTatalHeight.Text = "ｍ"
        '
        '_tatalHeight
        '
        Me._tatalHeight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._tatalHeight.Location = New System.Drawing.Point(108, 560)
        Me._tatalHeight.MaxLength = 7
        Me._tatalHeight.Name = "_tatalHeight"
        Me._tatalHeight.Size = New System.Drawing.Size(48, 19)
        Me._tatalHeight.TabIndex = 55
        Me._tatalHeight.Text = "999.999"
        Me._tatalHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HTatalHeight
        '
        Me._HTatalHeight.AutoSize = True
        Me._HTatalHeight.Location = New System.Drawing.Point(6, 563)
        Me._HTatalHeight.Name = "_HTatalHeight"
        Me._HTatalHeight.Size = New System.Drawing.Size(81, 12)
        Me._HTatalHeight.TabIndex = 54
        Me._HTatalHeight.Text = "　　最高の高さ："
        '
        '_HHeight
        '
        Me._HHeight.AutoSize = True
        Me._HHeight.Location = New System.Drawing.Point(6, 543)
        Me._HHeight.Name = "_HHeight"
        Me._HHeight.Size = New System.Drawing.Size(99, 12)
        Me._HHeight.TabIndex = 53
        Me._HHeight.Text = "９．建築物の高さ等"
        '
        '_TTargetAmount
        '
        Me._TTargetAmount.AutoSize = True
        Me._TTargetAmount.Location = New System.Drawing.Point(479, 525)
        Me._TTargetAmount.Name = "_TTargetAmount"
        Me._TTargetAmount.Size = New System.Drawing.Size(17, 12)
        Me._TTargetAmount.TabIndex = 52
        Me._TTargetAmount.Text = "戸"
        '
        '_targetAmount
        '
        Me._targetAmount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._targetAmount.Location = New System.Drawing.Point(438, 522)
        Me._targetAmount.MaxLength = 4
        Me._targetAmount.Name = "_targetAmount"
        Me._targetAmount.Size = New System.Drawing.Size(37, 19)
        Me._targetAmount.TabIndex = 51
        Me._targetAmount.Text = "999"
        Me._targetAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HTargetAmount
        '
        Me._HTargetAmount.AutoSize = True
        Me._HTargetAmount.Location = New System.Drawing.Point(315, 524)
        Me._HTargetAmount.Name = "_HTargetAmount"
        Me._HTargetAmount.Size = New System.Drawing.Size(83, 12)
        Me._HTargetAmount.TabIndex = 50
        Me._HTargetAmount.Text = "評価対象住戸："
        '
        '_TUnitAmount
        '
        Me._TUnitAmount.AutoSize = True
        Me._TUnitAmount.Location = New System.Drawing.Point(284, 525)
        Me._TUnitAmount.Name = "_TUnitAmount"
        Me._TUnitAmount.Size = New System.Drawing.Size(17, 12)
        Me._TUnitAmount.TabIndex = 49
        Me._TUnitAmount.Text = "戸"
        '
        '_unitAmount
        '
        Me._unitAmount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._unitAmount.Location = New System.Drawing.Point(244, 522)
        Me._unitAmount.MaxLength = 4
        Me._unitAmount.Name = "_unitAmount"
        Me._unitAmount.Size = New System.Drawing.Size(37, 19)
        Me._unitAmount.TabIndex = 48
        Me._unitAmount.Text = "999"
        Me._unitAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HUnitAmount
        '
        Me._HUnitAmount.AutoSize = True
        Me._HUnitAmount.Location = New System.Drawing.Point(108, 524)
        Me._HUnitAmount.Name = "_HUnitAmount"
        Me._HUnitAmount.Size = New System.Drawing.Size(95, 12)
        Me._HUnitAmount.TabIndex = 47
        Me._HUnitAmount.Text = "建物全体住戸数："
        '
        '_HAmount
        '
        Me._HAmount.AutoSize = True
        Me._HAmount.Location = New System.Drawing.Point(6, 501)
        Me._HAmount.Name = "_HAmount"
        Me._HAmount.Size = New System.Drawing.Size(67, 12)
        Me._HAmount.TabIndex = 46
        Me._HAmount.Text = "８．住戸の数"
        '
        '_TTotalArea
        '
        Me._TTotalArea.AutoSize = True
        Me._TTotalArea.Location = New System.Drawing.Point(184, 470)
        Me._TTotalArea.Name = "_TTotalArea"
        Me._TTotalArea.Size = New System.Drawing.Size(17, 12)
        Me._TTotalArea.TabIndex = 45
        Me._TTotalArea.Text = "㎡"
        '
        '_totalArea
        '
        Me._totalArea.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._totalArea.Location = New System.Drawing.Point(108, 467)
        Me._totalArea.MaxLength = 10
        Me._totalArea.Name = "_totalArea"
        Me._totalArea.Size = New System.Drawing.Size(72, 19)
        Me._totalArea.TabIndex = 44
        Me._totalArea.Text = "123,456.12"
        Me._totalArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HTotalArea
        '
        Me._HTotalArea.AutoSize = True
        Me._HTotalArea.Location = New System.Drawing.Point(6, 470)
        Me._HTotalArea.Name = "_HTotalArea"
        Me._HTotalArea.Size = New System.Drawing.Size(73, 12)
        Me._HTotalArea.TabIndex = 43
        Me._HTotalArea.Text = "７．延べ面積："
        '
        '_TConstructionArea
        '
        Me._TConstructionArea.AutoSize = True
        Me._TConstructionArea.Location = New System.Drawing.Point(183, 440)
        Me._TConstructionArea.Name = "_TConstructionArea"
        Me._TConstructionArea.Size = New System.Drawing.Size(17, 12)
        Me._TConstructionArea.TabIndex = 42
        Me._TConstructionArea.Text = "㎡"
        '
        '_constructionArea
        '
        Me._constructionArea.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._constructionArea.Location = New System.Drawing.Point(108, 437)
        Me._constructionArea.MaxLength = 10
        Me._constructionArea.Name = "_constructionArea"
        Me._constructionArea.Size = New System.Drawing.Size(72, 19)
        Me._constructionArea.TabIndex = 41
        Me._constructionArea.Text = "123,456.12"
        Me._constructionArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HConstructionArea
        '
        Me._HConstructionArea.AutoSize = True
        Me._HConstructionArea.Location = New System.Drawing.Point(6, 440)
        Me._HConstructionArea.Name = "_HConstructionArea"
        Me._HConstructionArea.Size = New System.Drawing.Size(75, 12)
        Me._HConstructionArea.TabIndex = 40
        Me._HConstructionArea.Text = "６．建築面積："
        '
        '_HConstructionMethod
        '
        Me._HConstructionMethod.AutoSize = True
        Me._HConstructionMethod.Location = New System.Drawing.Point(6, 409)
        Me._HConstructionMethod.Name = "_HConstructionMethod"
        Me._HConstructionMethod.Size = New System.Drawing.Size(60, 12)
        Me._HConstructionMethod.TabIndex = 37
        Me._HConstructionMethod.Text = "５．建て方："
        '
        '_TLotArea
        '
        Me._TLotArea.AutoSize = True
        Me._TLotArea.Location = New System.Drawing.Point(183, 380)
        Me._TLotArea.Name = "_TLotArea"
        Me._TLotArea.Size = New System.Drawing.Size(17, 12)
        Me._TLotArea.TabIndex = 33
        Me._TLotArea.Text = "㎡"
        '
        '_lotArea
        '
        Me._lotArea.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._lotArea.Location = New System.Drawing.Point(108, 377)
        Me._lotArea.MaxLength = 10
        Me._lotArea.Name = "_lotArea"
        Me._lotArea.Size = New System.Drawing.Size(72, 19)
        Me._lotArea.TabIndex = 36
        Me._lotArea.Text = "123,456.12"
        Me._lotArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_HLotArea
        '
        Me._HLotArea.AutoSize = True
        Me._HLotArea.Location = New System.Drawing.Point(6, 380)
        Me._HLotArea.Name = "_HLotArea"
        Me._HLotArea.Size = New System.Drawing.Size(75, 12)
        Me._HLotArea.TabIndex = 35
        Me._HLotArea.Text = "４．敷地面積："
        '
        '_HDisasterPrevention
        '
        Me._HDisasterPrevention.AutoSize = True
        Me._HDisasterPrevention.Location = New System.Drawing.Point(6, 334)
        Me._HDisasterPrevention.Name = "_HDisasterPrevention"
        Me._HDisasterPrevention.Size = New System.Drawing.Size(75, 12)
        Me._HDisasterPrevention.TabIndex = 30
        Me._HDisasterPrevention.Text = "３．防火地域："
        '
        '_HCityPlanArea
        '
        Me._HCityPlanArea.AutoSize = True
        Me._HCityPlanArea.Location = New System.Drawing.Point(6, 232)
        Me._HCityPlanArea.Name = "_HCityPlanArea"
        Me._HCityPlanArea.Size = New System.Drawing.Size(99, 12)
        Me._HCityPlanArea.TabIndex = 22
        Me._HCityPlanArea.Text = "２．都市計画区域："
        '
        '_Hdisplay
        '
        Me._Hdisplay.AutoSize = True
        Me._Hdisplay.Location = New System.Drawing.Point(6, 142)
        Me._Hdisplay.Name = "_Hdisplay"
        Me._Hdisplay.Size = New System.Drawing.Size(73, 12)
        Me._Hdisplay.TabIndex = 12
        Me._Hdisplay.Text = "　（住居表示）"
        '
        '_HAdress
        '
        Me._HAdress.AutoSize = True
        Me._HAdress.Location = New System.Drawing.Point(6, 55)
        Me._HAdress.Name = "_HAdress"
        Me._HAdress.Size = New System.Drawing.Size(75, 12)
        Me._HAdress.TabIndex = 3
        Me._HAdress.Text = "１．地名地番："
        '
        '_cityPlanAreaBase
        '
        Me._cityPlanAreaBase.AutoSize = True
        Me._cityPlanAreaBase.Location = New System.Drawing.Point(118, 255)
        Me._cityPlanAreaBase.Name = "_cityPlanAreaBase"
        Me._cityPlanAreaBase.Size = New System.Drawing.Size(365, 12)
        Me._cityPlanAreaBase.TabIndex = 24
        Me._cityPlanAreaBase.Text = "（                                                                " & _
            "                       ）"
        '
        '_ChgAtoHUnitAmount
        '
        Me._ChgAtoHUnitAmount.AutoSize = True
        Me._ChgAtoHUnitAmount.Location = New System.Drawing.Point(108, 524)
        Me._ChgAtoHUnitAmount.Name = "_ChgAtoHUnitAmount"
        Me._ChgAtoHUnitAmount.Size = New System.Drawing.Size(131, 12)
        Me._ChgAtoHUnitAmount.TabIndex = 265
        Me._ChgAtoHUnitAmount.Text = "変更後建物全体住戸数："
        Me._ChgAtoHUnitAmount.Visible = False
        '
        '_ChgAtoHTargetAmount
        '
        Me._ChgAtoHTargetAmount.AutoSize = True
        Me._ChgAtoHTargetAmount.Location = New System.Drawing.Point(315, 524)
        Me._ChgAtoHTargetAmount.Name = "_ChgAtoHTargetAmount"
        Me._ChgAtoHTargetAmount.Size = New System.Drawing.Size(119, 12)
        Me._ChgAtoHTargetAmount.TabIndex = 266
        Me._ChgAtoHTargetAmount.Text = "変更後評価対象住戸："
        Me._ChgAtoHTargetAmount.Visible = False
        '
        '_areaOwnedHouseExplanationLabel
        '
        Me._areaOwnedHouseExplanationLabel.AutoSize = True
        Me._areaOwnedHouseExplanationLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._areaOwnedHouseExplanationLabel.ForeColor = System.Drawing.Color.Red
        Me._areaOwnedHouseExplanationLabel.Location = New System.Drawing.Point(414, 715)
        Me._areaOwnedHouseExplanationLabel.Name = "_areaOwnedHouseExplanationLabel"
        Me._areaOwnedHouseExplanationLabel.Size = New System.Drawing.Size(281, 12)
        Me._areaOwnedHouseExplanationLabel.TabIndex = 270
        Me._areaOwnedHouseExplanationLabel.Text = "※区分所有住宅：二以上の区分所有者が存する住宅"
        '
        'ApplicationBuilding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 866)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApplicationBuilding"
        Me.Text = "ApplicationBuilding"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._areaOwnedHousePanel.ResumeLayout(False)
        Me._areaOwnedHousePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
