Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramCellPropertyDialog
    Inherits Belsara.DialogObjects.DialogBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiagramCellPropertyDialog))
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me._floorNameLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._isNonFrameBorderCheckBox = New System.Windows.Forms.CheckBox
        Me._isNonEvaluateUnitCheckBox = New System.Windows.Forms.CheckBox
        Me._buildingNumberComboBox = New System.Windows.Forms.ComboBox
        Me._isBuildingNumberCheckBox = New System.Windows.Forms.CheckBox
        Me._unitNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._nonUnitRoomNameRegistComboBoxButton = New System.Windows.Forms.Button
        Me._planTypeNameRegistButton = New System.Windows.Forms.Button
        Me._nonUnitRoomNameComboBox = New System.Windows.Forms.ComboBox
        Me._planTypeNameComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._roomTypeOfSpaceRadioButton = New System.Windows.Forms.RadioButton
        Me._roomTypeOfNonUnitRoomRadioButton = New System.Windows.Forms.RadioButton
        Me._roomTypeOfUnitRadioButton = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._unitInfoSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._maisonetteUnitDoorPositionPanel = New System.Windows.Forms.Panel
        Me._maisonetteOptionSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._isMaisoneteLabel = New System.Windows.Forms.Label
        Me._flatUnitOptionPanel = New System.Windows.Forms.Panel
        Me._isFlatUnitExitFloorCheckBox = New System.Windows.Forms.CheckBox
        Me._isFlatLabel = New System.Windows.Forms.Label
        Me._isFletUnitGateWayCheckBox = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._specificMaterialsGroupBox = New System.Windows.Forms.GroupBox
        Me._styreneCheckBox = New System.Windows.Forms.CheckBox
        Me._benzeneCheckBox = New System.Windows.Forms.CheckBox
        Me._xyleneCheckBox = New System.Windows.Forms.CheckBox
        Me._tolueneCheckBox = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        CType(Me._unitInfoSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._maisonetteUnitDoorPositionPanel.SuspendLayout()
        CType(Me._maisonetteOptionSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._flatUnitOptionPanel.SuspendLayout()
        Me._specificMaterialsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(533, 360)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 8
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(452, 360)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 7
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "階:"
        '
        '_floorNameLabel
        '
        Me._floorNameLabel.AutoSize = True
        Me._floorNameLabel.Location = New System.Drawing.Point(47, 9)
        Me._floorNameLabel.Name = "_floorNameLabel"
        Me._floorNameLabel.Size = New System.Drawing.Size(11, 12)
        Me._floorNameLabel.TabIndex = 1
        Me._floorNameLabel.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "区分:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me._isNonFrameBorderCheckBox)
        Me.Panel1.Controls.Add(Me._isNonEvaluateUnitCheckBox)
        Me.Panel1.Controls.Add(Me._buildingNumberComboBox)
        Me.Panel1.Controls.Add(Me._isBuildingNumberCheckBox)
        Me.Panel1.Controls.Add(Me._unitNumberTextBox)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me._nonUnitRoomNameRegistComboBoxButton)
        Me.Panel1.Controls.Add(Me._planTypeNameRegistButton)
        Me.Panel1.Controls.Add(Me._nonUnitRoomNameComboBox)
        Me.Panel1.Controls.Add(Me._planTypeNameComboBox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me._roomTypeOfSpaceRadioButton)
        Me.Panel1.Controls.Add(Me._roomTypeOfNonUnitRoomRadioButton)
        Me.Panel1.Controls.Add(Me._roomTypeOfUnitRadioButton)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 182)
        Me.Panel1.TabIndex = 1
        '
        '_isNonFrameBorderCheckBox
        '
        Me._isNonFrameBorderCheckBox.AutoSize = True
        Me._isNonFrameBorderCheckBox.Location = New System.Drawing.Point(173, 161)
        Me._isNonFrameBorderCheckBox.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me._isNonFrameBorderCheckBox.Name = "_isNonFrameBorderCheckBox"
        Me._isNonFrameBorderCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._isNonFrameBorderCheckBox.TabIndex = 14
        Me._isNonFrameBorderCheckBox.Text = "枠線なし"
        Me._isNonFrameBorderCheckBox.UseVisualStyleBackColor = True
        '
        '_isNonEvaluateUnitCheckBox
        '
        Me._isNonEvaluateUnitCheckBox.AutoSize = True
        Me._isNonEvaluateUnitCheckBox.Location = New System.Drawing.Point(100, 78)
        Me._isNonEvaluateUnitCheckBox.Name = "_isNonEvaluateUnitCheckBox"
        Me._isNonEvaluateUnitCheckBox.Size = New System.Drawing.Size(84, 16)
        Me._isNonEvaluateUnitCheckBox.TabIndex = 9
        Me._isNonEvaluateUnitCheckBox.Text = "評価対象外"
        Me._isNonEvaluateUnitCheckBox.UseVisualStyleBackColor = True
        '
        '_buildingNumberComboBox
        '
        Me._buildingNumberComboBox.FormattingEnabled = True
        Me._buildingNumberComboBox.Location = New System.Drawing.Point(279, 54)
        Me._buildingNumberComboBox.MaxDropDownItems = 16
        Me._buildingNumberComboBox.Name = "_buildingNumberComboBox"
        Me._buildingNumberComboBox.Size = New System.Drawing.Size(90, 20)
        Me._buildingNumberComboBox.TabIndex = 8
        '
        '_isBuildingNumberCheckBox
        '
        Me._isBuildingNumberCheckBox.AutoSize = True
        Me._isBuildingNumberCheckBox.Location = New System.Drawing.Point(173, 56)
        Me._isBuildingNumberCheckBox.Name = "_isBuildingNumberCheckBox"
        Me._isBuildingNumberCheckBox.Size = New System.Drawing.Size(100, 16)
        Me._isBuildingNumberCheckBox.TabIndex = 7
        Me._isBuildingNumberCheckBox.Text = "棟番号を付ける"
        Me._isBuildingNumberCheckBox.UseVisualStyleBackColor = True
        '
        '_unitNumberTextBox
        '
        Me._unitNumberTextBox.Location = New System.Drawing.Point(173, 29)
        Me._unitNumberTextBox.Name = "_unitNumberTextBox"
        Me._unitNumberTextBox.Size = New System.Drawing.Size(115, 19)
        Me._unitNumberTextBox.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(98, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "住戸番号:"
        '
        '_nonUnitRoomNameRegistComboBoxButton
        '
        Me._nonUnitRoomNameRegistComboBoxButton.Location = New System.Drawing.Point(294, 133)
        Me._nonUnitRoomNameRegistComboBoxButton.Name = "_nonUnitRoomNameRegistComboBoxButton"
        Me._nonUnitRoomNameRegistComboBoxButton.Size = New System.Drawing.Size(75, 23)
        Me._nonUnitRoomNameRegistComboBoxButton.TabIndex = 12
        Me._nonUnitRoomNameRegistComboBoxButton.Text = "登録..."
        Me._nonUnitRoomNameRegistComboBoxButton.UseVisualStyleBackColor = True
        '
        '_planTypeNameRegistButton
        '
        Me._planTypeNameRegistButton.Location = New System.Drawing.Point(294, 3)
        Me._planTypeNameRegistButton.Name = "_planTypeNameRegistButton"
        Me._planTypeNameRegistButton.Size = New System.Drawing.Size(75, 23)
        Me._planTypeNameRegistButton.TabIndex = 4
        Me._planTypeNameRegistButton.Text = "登録..."
        Me._planTypeNameRegistButton.UseVisualStyleBackColor = True
        '
        '_nonUnitRoomNameComboBox
        '
        Me._nonUnitRoomNameComboBox.FormattingEnabled = True
        Me._nonUnitRoomNameComboBox.Location = New System.Drawing.Point(173, 107)
        Me._nonUnitRoomNameComboBox.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me._nonUnitRoomNameComboBox.MaxDropDownItems = 16
        Me._nonUnitRoomNameComboBox.Name = "_nonUnitRoomNameComboBox"
        Me._nonUnitRoomNameComboBox.Size = New System.Drawing.Size(196, 20)
        Me._nonUnitRoomNameComboBox.TabIndex = 11
        '
        '_planTypeNameComboBox
        '
        Me._planTypeNameComboBox.FormattingEnabled = True
        Me._planTypeNameComboBox.Location = New System.Drawing.Point(173, 3)
        Me._planTypeNameComboBox.MaxLength = 20
        Me._planTypeNameComboBox.Name = "_planTypeNameComboBox"
        Me._planTypeNameComboBox.Size = New System.Drawing.Size(115, 20)
        Me._planTypeNameComboBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "設計タイプ名:"
        '
        '_roomTypeOfSpaceRadioButton
        '
        Me._roomTypeOfSpaceRadioButton.AutoSize = True
        Me._roomTypeOfSpaceRadioButton.Location = New System.Drawing.Point(37, 160)
        Me._roomTypeOfSpaceRadioButton.Name = "_roomTypeOfSpaceRadioButton"
        Me._roomTypeOfSpaceRadioButton.Size = New System.Drawing.Size(83, 16)
        Me._roomTypeOfSpaceRadioButton.TabIndex = 13
        Me._roomTypeOfSpaceRadioButton.Text = "空間 (屋外)"
        Me._roomTypeOfSpaceRadioButton.UseVisualStyleBackColor = True
        '
        '_roomTypeOfNonUnitRoomRadioButton
        '
        Me._roomTypeOfNonUnitRoomRadioButton.AutoSize = True
        Me._roomTypeOfNonUnitRoomRadioButton.Location = New System.Drawing.Point(37, 108)
        Me._roomTypeOfNonUnitRoomRadioButton.Name = "_roomTypeOfNonUnitRoomRadioButton"
        Me._roomTypeOfNonUnitRoomRadioButton.Size = New System.Drawing.Size(93, 16)
        Me._roomTypeOfNonUnitRoomRadioButton.TabIndex = 10
        Me._roomTypeOfNonUnitRoomRadioButton.Text = "住戸以外の室"
        Me._roomTypeOfNonUnitRoomRadioButton.UseVisualStyleBackColor = True
        '
        '_roomTypeOfUnitRadioButton
        '
        Me._roomTypeOfUnitRadioButton.AutoSize = True
        Me._roomTypeOfUnitRadioButton.Location = New System.Drawing.Point(37, 3)
        Me._roomTypeOfUnitRadioButton.Name = "_roomTypeOfUnitRadioButton"
        Me._roomTypeOfUnitRadioButton.Size = New System.Drawing.Size(47, 16)
        Me._roomTypeOfUnitRadioButton.TabIndex = 1
        Me._roomTypeOfUnitRadioButton.Text = "住戸"
        Me._roomTypeOfUnitRadioButton.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(398, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1, 180)
        Me.Label5.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 222)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "住戸に関する事項:"
        '
        '_unitInfoSheet
        '
        Me._unitInfoSheet.AutoSize = True
        Me._unitInfoSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._unitInfoSheet.Data = CType(resources.GetObject("_unitInfoSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._unitInfoSheet.Location = New System.Drawing.Point(12, 237)
        Me._unitInfoSheet.Name = "_unitInfoSheet"
        Me._unitInfoSheet.Size = New System.Drawing.Size(599, 109)
        Me._unitInfoSheet.TabIndex = 6
        '
        '_maisonetteUnitDoorPositionPanel
        '
        Me._maisonetteUnitDoorPositionPanel.Controls.Add(Me._maisonetteOptionSheet)
        Me._maisonetteUnitDoorPositionPanel.Controls.Add(Me._isMaisoneteLabel)
        Me._maisonetteUnitDoorPositionPanel.Location = New System.Drawing.Point(408, 34)
        Me._maisonetteUnitDoorPositionPanel.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me._maisonetteUnitDoorPositionPanel.Name = "_maisonetteUnitDoorPositionPanel"
        Me._maisonetteUnitDoorPositionPanel.Size = New System.Drawing.Size(208, 160)
        Me._maisonetteUnitDoorPositionPanel.TabIndex = 2
        '
        '_maisonetteOptionSheet
        '
        Me._maisonetteOptionSheet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._maisonetteOptionSheet.AutoSize = True
        Me._maisonetteOptionSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._maisonetteOptionSheet.Data = CType(resources.GetObject("_maisonetteOptionSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._maisonetteOptionSheet.Location = New System.Drawing.Point(10, 23)
        Me._maisonetteOptionSheet.Name = "_maisonetteOptionSheet"
        Me._maisonetteOptionSheet.Size = New System.Drawing.Size(189, 126)
        Me._maisonetteOptionSheet.TabIndex = 1
        '
        '_isMaisoneteLabel
        '
        Me._isMaisoneteLabel.AutoSize = True
        Me._isMaisoneteLabel.BackColor = System.Drawing.SystemColors.Control
        Me._isMaisoneteLabel.Location = New System.Drawing.Point(1, 3)
        Me._isMaisoneteLabel.Name = "_isMaisoneteLabel"
        Me._isMaisoneteLabel.Size = New System.Drawing.Size(120, 12)
        Me._isMaisoneteLabel.TabIndex = 0
        Me._isMaisoneteLabel.Text = "メゾネット住戸位置設定"
        '
        '_flatUnitOptionPanel
        '
        Me._flatUnitOptionPanel.Controls.Add(Me._isFlatUnitExitFloorCheckBox)
        Me._flatUnitOptionPanel.Controls.Add(Me._isFlatLabel)
        Me._flatUnitOptionPanel.Controls.Add(Me._isFletUnitGateWayCheckBox)
        Me._flatUnitOptionPanel.Location = New System.Drawing.Point(408, 34)
        Me._flatUnitOptionPanel.Name = "_flatUnitOptionPanel"
        Me._flatUnitOptionPanel.Size = New System.Drawing.Size(208, 70)
        Me._flatUnitOptionPanel.TabIndex = 3
        '
        '_isFlatUnitExitFloorCheckBox
        '
        Me._isFlatUnitExitFloorCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isFlatUnitExitFloorCheckBox.AutoSize = True
        Me._isFlatUnitExitFloorCheckBox.Location = New System.Drawing.Point(21, 26)
        Me._isFlatUnitExitFloorCheckBox.Name = "_isFlatUnitExitFloorCheckBox"
        Me._isFlatUnitExitFloorCheckBox.Size = New System.Drawing.Size(148, 16)
        Me._isFlatUnitExitFloorCheckBox.TabIndex = 0
        Me._isFlatUnitExitFloorCheckBox.Text = "避難階にある住戸（火災）"
        Me._isFlatUnitExitFloorCheckBox.UseVisualStyleBackColor = True
        '
        '_isFlatLabel
        '
        Me._isFlatLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isFlatLabel.AutoSize = True
        Me._isFlatLabel.Location = New System.Drawing.Point(3, 4)
        Me._isFlatLabel.Name = "_isFlatLabel"
        Me._isFlatLabel.Size = New System.Drawing.Size(77, 12)
        Me._isFlatLabel.TabIndex = 2
        Me._isFlatLabel.Text = "住戸位置設定"
        '
        '_isFletUnitGateWayCheckBox
        '
        Me._isFletUnitGateWayCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isFletUnitGateWayCheckBox.AutoSize = True
        Me._isFletUnitGateWayCheckBox.Location = New System.Drawing.Point(21, 49)
        Me._isFletUnitGateWayCheckBox.Name = "_isFletUnitGateWayCheckBox"
        Me._isFletUnitGateWayCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._isFletUnitGateWayCheckBox.TabIndex = 1
        Me._isFletUnitGateWayCheckBox.Text = "建物出入口階の住戸（防犯）"
        Me._isFletUnitGateWayCheckBox.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(412, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "※住戸の居室面積は、性能表示項目で光・視環境が未選択の場合に編集できます。"
        '
        '_specificMaterialsGroupBox
        '
        Me._specificMaterialsGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._specificMaterialsGroupBox.Controls.Add(Me._styreneCheckBox)
        Me._specificMaterialsGroupBox.Controls.Add(Me._benzeneCheckBox)
        Me._specificMaterialsGroupBox.Controls.Add(Me._xyleneCheckBox)
        Me._specificMaterialsGroupBox.Controls.Add(Me._tolueneCheckBox)
        Me._specificMaterialsGroupBox.Location = New System.Drawing.Point(12, 339)
        Me._specificMaterialsGroupBox.Name = "_specificMaterialsGroupBox"
        Me._specificMaterialsGroupBox.Size = New System.Drawing.Size(369, 44)
        Me._specificMaterialsGroupBox.TabIndex = 10
        Me._specificMaterialsGroupBox.TabStop = False
        Me._specificMaterialsGroupBox.Text = "測定する特定測定物質:"
        '
        '_styreneCheckBox
        '
        Me._styreneCheckBox.AutoSize = True
        Me._styreneCheckBox.Location = New System.Drawing.Point(271, 18)
        Me._styreneCheckBox.Name = "_styreneCheckBox"
        Me._styreneCheckBox.Size = New System.Drawing.Size(60, 16)
        Me._styreneCheckBox.TabIndex = 3
        Me._styreneCheckBox.Text = "スチレン"
        Me._styreneCheckBox.UseVisualStyleBackColor = True
        '
        '_benzeneCheckBox
        '
        Me._benzeneCheckBox.AutoSize = True
        Me._benzeneCheckBox.Location = New System.Drawing.Point(170, 18)
        Me._benzeneCheckBox.Name = "_benzeneCheckBox"
        Me._benzeneCheckBox.Size = New System.Drawing.Size(90, 16)
        Me._benzeneCheckBox.TabIndex = 2
        Me._benzeneCheckBox.Text = "エチルベンゼン"
        Me._benzeneCheckBox.UseVisualStyleBackColor = True
        '
        '_xyleneCheckBox
        '
        Me._xyleneCheckBox.AutoSize = True
        Me._xyleneCheckBox.Location = New System.Drawing.Point(97, 18)
        Me._xyleneCheckBox.Name = "_xyleneCheckBox"
        Me._xyleneCheckBox.Size = New System.Drawing.Size(62, 16)
        Me._xyleneCheckBox.TabIndex = 1
        Me._xyleneCheckBox.Text = "キシレン"
        Me._xyleneCheckBox.UseVisualStyleBackColor = True
        '
        '_tolueneCheckBox
        '
        Me._tolueneCheckBox.AutoSize = True
        Me._tolueneCheckBox.Location = New System.Drawing.Point(26, 18)
        Me._tolueneCheckBox.Name = "_tolueneCheckBox"
        Me._tolueneCheckBox.Size = New System.Drawing.Size(60, 16)
        Me._tolueneCheckBox.TabIndex = 0
        Me._tolueneCheckBox.Text = "トルエン"
        Me._tolueneCheckBox.UseVisualStyleBackColor = True
        '
        'DiagramCellPropertyDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(620, 395)
        Me.Controls.Add(Me._specificMaterialsGroupBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._flatUnitOptionPanel)
        Me.Controls.Add(Me._maisonetteUnitDoorPositionPanel)
        Me.Controls.Add(Me._unitInfoSheet)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._floorNameLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiagramCellPropertyDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住戸情報"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me._unitInfoSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._maisonetteUnitDoorPositionPanel.ResumeLayout(False)
        Me._maisonetteUnitDoorPositionPanel.PerformLayout()
        CType(Me._maisonetteOptionSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._flatUnitOptionPanel.ResumeLayout(False)
        Me._flatUnitOptionPanel.PerformLayout()
        Me._specificMaterialsGroupBox.ResumeLayout(False)
        Me._specificMaterialsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _floorNameLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _isNonFrameBorderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _isNonEvaluateUnitCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _buildingNumberComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _isBuildingNumberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _unitNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _nonUnitRoomNameRegistComboBoxButton As System.Windows.Forms.Button
    Friend WithEvents _planTypeNameRegistButton As System.Windows.Forms.Button
    Friend WithEvents _nonUnitRoomNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _planTypeNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _roomTypeOfSpaceRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _roomTypeOfNonUnitRoomRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _roomTypeOfUnitRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _unitInfoSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _maisonetteUnitDoorPositionPanel As System.Windows.Forms.Panel
    Friend WithEvents _maisonetteOptionSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _isMaisoneteLabel As System.Windows.Forms.Label
    Friend WithEvents _flatUnitOptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _isFlatUnitExitFloorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _isFlatLabel As System.Windows.Forms.Label
    Friend WithEvents _isFletUnitGateWayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _specificMaterialsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _styreneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _benzeneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _xyleneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _tolueneCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
