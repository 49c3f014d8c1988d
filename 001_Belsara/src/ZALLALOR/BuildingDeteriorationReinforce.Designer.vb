Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingDeteriorationReinforce
    Inherits BuildingWorkPageFormBase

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockMainPanel = New System.Windows.Forms.Panel
        Me._airOtherComboBox = New ZALLALOR.WheelEventCancelComboBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._waterCementRatioGroupBox = New System.Windows.Forms.GroupBox
        Me._popUpButton = New System.Windows.Forms.Button
        Me._waterCementRatioCheckBox3 = New System.Windows.Forms.CheckBox
        Me._minCoveringWidthCheckBox = New System.Windows.Forms.CheckBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me._waterCementRatioCheckBox2 = New System.Windows.Forms.CheckBox
        Me._waterCementRatioCheckBox1 = New System.Windows.Forms.CheckBox
        Me._concreteFillupMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel5 = New System.Windows.Forms.Label
        Me._concreteFillupMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._concreteFillupMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label51 = New System.Windows.Forms.Label
        Me._concreteGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel1 = New System.Windows.Forms.Label
        Me._concreteCheckBox2 = New System.Windows.Forms.CheckBox
        Me._concreteCheckBox1 = New System.Windows.Forms.CheckBox
        Me._cementGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._cementCheckBox5 = New System.Windows.Forms.CheckBox
        Me._cementCheckBox4 = New System.Windows.Forms.CheckBox
        Me._cementCheckBox3 = New System.Windows.Forms.CheckBox
        Me._cementCheckBox2 = New System.Windows.Forms.CheckBox
        Me._cementCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me._waterUnitCheckBox1 = New System.Windows.Forms.CheckBox
        Me._waterUnitCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me._slumpGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel4 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me._slumpCheckBox3 = New System.Windows.Forms.CheckBox
        Me._slumpCheckBox2 = New System.Windows.Forms.CheckBox
        Me._slumpCheckBox1 = New System.Windows.Forms.CheckBox
        Me._airCheckBox1 = New System.Windows.Forms.CheckBox
        Me._designCoveringWidthCheckBox = New System.Windows.Forms.CheckBox
        Me._airCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._blockOtherStructureMaterialPanel = New System.Windows.Forms.Panel
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._otherStructureMaterialCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._credentialMethodLabel = New System.Windows.Forms.Label
        Me._credentialNumberLabel = New System.Windows.Forms.Label
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._rankGroupBox = New System.Windows.Forms.GroupBox
        Me._rankCheckBox3 = New System.Windows.Forms.CheckBox
        Me._rankCheckBox1 = New System.Windows.Forms.CheckBox
        Me._rankCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._workAreaPanel.SuspendLayout()
        Me._blockMainPanel.SuspendLayout()
        Me._waterCementRatioGroupBox.SuspendLayout()
        Me._concreteFillupMethodGroupBox.SuspendLayout()
        Me._concreteGroupBox.SuspendLayout()
        Me._cementGroupBox.SuspendLayout()
        Me._slumpGroupBox.SuspendLayout()
        Me._blockOtherStructureMaterialPanel.SuspendLayout()
        Me._rankGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOtherStructureMaterialPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodLabel)
        Me._workAreaPanel.Controls.Add(Me._credentialNumberLabel)
        Me._workAreaPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._workAreaPanel.Controls.Add(Me._credentialCheckBox)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._rankGroupBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 8)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 997)
        Me._workAreaPanel.TabIndex = 0
        '
        '_blockMainPanel
        '
        Me._blockMainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel.Controls.Add(Me._airOtherComboBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel2)
        Me._blockMainPanel.Controls.Add(Me._waterCementRatioGroupBox)
        Me._blockMainPanel.Controls.Add(Me._concreteFillupMethodGroupBox)
        Me._blockMainPanel.Controls.Add(Me._concreteGroupBox)
        Me._blockMainPanel.Controls.Add(Me._cementGroupBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel3)
        Me._blockMainPanel.Controls.Add(Me._headerLabel4)
        Me._blockMainPanel.Controls.Add(Me._headerLabel5)
        Me._blockMainPanel.Controls.Add(Me.Label46)
        Me._blockMainPanel.Controls.Add(Me._waterUnitCheckBox1)
        Me._blockMainPanel.Controls.Add(Me._waterUnitCheckBox2)
        Me._blockMainPanel.Controls.Add(Me.Label48)
        Me._blockMainPanel.Controls.Add(Me._slumpGroupBox)
        Me._blockMainPanel.Controls.Add(Me._airCheckBox1)
        Me._blockMainPanel.Controls.Add(Me._designCoveringWidthCheckBox)
        Me._blockMainPanel.Controls.Add(Me._airCheckBox2)
        Me._blockMainPanel.Controls.Add(Me.Label9)
        Me._blockMainPanel.Location = New System.Drawing.Point(0, 197)
        Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0, 11, 0, 3)
        Me._blockMainPanel.Name = "_blockMainPanel"
        Me._blockMainPanel.Size = New System.Drawing.Size(640, 717)
        Me._blockMainPanel.TabIndex = 188
        '
        '_airOtherComboBox
        '
        Me._airOtherComboBox.FormattingEnabled = True
        Me._airOtherComboBox.Items.AddRange(New Object() {"日最低気温の平滑平年値が0℃を下回らない"})
        Me._airOtherComboBox.Location = New System.Drawing.Point(291, 579)
        Me._airOtherComboBox.Name = "_airOtherComboBox"
        Me._airOtherComboBox.Size = New System.Drawing.Size(268, 21)
        Me._airOtherComboBox.TabIndex = 25
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel2.TabIndex = 10
        Me._headerLabel2.Text = "コンクリート・セメント"
        '
        '_waterCementRatioGroupBox
        '
        Me._waterCementRatioGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._waterCementRatioGroupBox.Controls.Add(Me._popUpButton)
        Me._waterCementRatioGroupBox.Controls.Add(Me._waterCementRatioCheckBox3)
        Me._waterCementRatioGroupBox.Controls.Add(Me._minCoveringWidthCheckBox)
        Me._waterCementRatioGroupBox.Controls.Add(Me.Label40)
        Me._waterCementRatioGroupBox.Controls.Add(Me.Label39)
        Me._waterCementRatioGroupBox.Controls.Add(Me._waterCementRatioCheckBox2)
        Me._waterCementRatioGroupBox.Controls.Add(Me._waterCementRatioCheckBox1)
        Me._waterCementRatioGroupBox.Location = New System.Drawing.Point(26, 269)
        Me._waterCementRatioGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._waterCementRatioGroupBox.Name = "_waterCementRatioGroupBox"
        Me._waterCementRatioGroupBox.Size = New System.Drawing.Size(603, 67)
        Me._waterCementRatioGroupBox.TabIndex = 13
        Me._waterCementRatioGroupBox.TabStop = False
        Me._waterCementRatioGroupBox.Text = "水セメント比・最小かぶり厚さ"
        '
        '_popUpButton
        '
        Me._popUpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._popUpButton.Location = New System.Drawing.Point(370, 35)
        Me._popUpButton.Margin = New System.Windows.Forms.Padding(0)
        Me._popUpButton.Name = "_popUpButton"
        Me._popUpButton.Size = New System.Drawing.Size(141, 25)
        Me._popUpButton.TabIndex = 6
        Me._popUpButton.Text = "最小かぶり厚さ基準値"
        Me._popUpButton.UseVisualStyleBackColor = True
        '
        '_waterCementRatioCheckBox3
        '
        Me._waterCementRatioCheckBox3.AutoSize = True
        Me._waterCementRatioCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._waterCementRatioCheckBox3.Location = New System.Drawing.Point(285, 18)
        Me._waterCementRatioCheckBox3.Margin = New System.Windows.Forms.Padding(3, 14, 13, 3)
        Me._waterCementRatioCheckBox3.Name = "_waterCementRatioCheckBox3"
        Me._waterCementRatioCheckBox3.Size = New System.Drawing.Size(74, 17)
        Me._waterCementRatioCheckBox3.TabIndex = 3
        Me._waterCementRatioCheckBox3.Text = "60％以下"
        Me._waterCementRatioCheckBox3.UseVisualStyleBackColor = False
        '
        '_minCoveringWidthCheckBox
        '
        Me._minCoveringWidthCheckBox.AutoSize = True
        Me._minCoveringWidthCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._minCoveringWidthCheckBox.Location = New System.Drawing.Point(109, 42)
        Me._minCoveringWidthCheckBox.Margin = New System.Windows.Forms.Padding(13, 14, 13, 3)
        Me._minCoveringWidthCheckBox.Name = "_minCoveringWidthCheckBox"
        Me._minCoveringWidthCheckBox.Size = New System.Drawing.Size(205, 17)
        Me._minCoveringWidthCheckBox.TabIndex = 5
        Me._minCoveringWidthCheckBox.Text = "水セメント比に応じたかぶり厚さを確保"
        Me._minCoveringWidthCheckBox.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(15, 43)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(85, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "最小かぶり厚さ："
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(15, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "水セメント比："
        '
        '_waterCementRatioCheckBox2
        '
        Me._waterCementRatioCheckBox2.AutoSize = True
        Me._waterCementRatioCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._waterCementRatioCheckBox2.Location = New System.Drawing.Point(197, 18)
        Me._waterCementRatioCheckBox2.Margin = New System.Windows.Forms.Padding(3, 14, 13, 3)
        Me._waterCementRatioCheckBox2.Name = "_waterCementRatioCheckBox2"
        Me._waterCementRatioCheckBox2.Size = New System.Drawing.Size(74, 17)
        Me._waterCementRatioCheckBox2.TabIndex = 2
        Me._waterCementRatioCheckBox2.Text = "55％以下"
        Me._waterCementRatioCheckBox2.UseVisualStyleBackColor = False
        '
        '_waterCementRatioCheckBox1
        '
        Me._waterCementRatioCheckBox1.AutoSize = True
        Me._waterCementRatioCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._waterCementRatioCheckBox1.Location = New System.Drawing.Point(109, 18)
        Me._waterCementRatioCheckBox1.Margin = New System.Windows.Forms.Padding(13, 14, 13, 3)
        Me._waterCementRatioCheckBox1.Name = "_waterCementRatioCheckBox1"
        Me._waterCementRatioCheckBox1.Size = New System.Drawing.Size(74, 17)
        Me._waterCementRatioCheckBox1.TabIndex = 1
        Me._waterCementRatioCheckBox1.Text = "50％以下"
        Me._waterCementRatioCheckBox1.UseVisualStyleBackColor = False
        '
        '_concreteFillupMethodGroupBox
        '
        Me._concreteFillupMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._concreteFillupMethodGroupBox.Controls.Add(Me._multiSelectableLabel5)
        Me._concreteFillupMethodGroupBox.Controls.Add(Me._concreteFillupMethodCheckBox2)
        Me._concreteFillupMethodGroupBox.Controls.Add(Me._concreteFillupMethodCheckBox1)
        Me._concreteFillupMethodGroupBox.Controls.Add(Me.Label51)
        Me._concreteFillupMethodGroupBox.Location = New System.Drawing.Point(26, 642)
        Me._concreteFillupMethodGroupBox.Margin = New System.Windows.Forms.Padding(13, 11, 10, 3)
        Me._concreteFillupMethodGroupBox.Name = "_concreteFillupMethodGroupBox"
        Me._concreteFillupMethodGroupBox.Size = New System.Drawing.Size(603, 74)
        Me._concreteFillupMethodGroupBox.TabIndex = 1
        Me._concreteFillupMethodGroupBox.TabStop = False
        Me._concreteFillupMethodGroupBox.Text = "コンクリートの充填方法等"
        '
        '_multiSelectableLabel5
        '
        Me._multiSelectableLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel5.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel5.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel5.Location = New System.Drawing.Point(523, 0)
        Me._multiSelectableLabel5.Name = "_multiSelectableLabel5"
        Me._multiSelectableLabel5.Size = New System.Drawing.Size(69, 17)
        Me._multiSelectableLabel5.TabIndex = 237
        Me._multiSelectableLabel5.Text = "複数選択可"
        Me._multiSelectableLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_concreteFillupMethodCheckBox2
        '
        Me._concreteFillupMethodCheckBox2.AutoSize = True
        Me._concreteFillupMethodCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._concreteFillupMethodCheckBox2.Location = New System.Drawing.Point(283, 44)
        Me._concreteFillupMethodCheckBox2.Margin = New System.Windows.Forms.Padding(3, 14, 13, 3)
        Me._concreteFillupMethodCheckBox2.Name = "_concreteFillupMethodCheckBox2"
        Me._concreteFillupMethodCheckBox2.Size = New System.Drawing.Size(57, 17)
        Me._concreteFillupMethodCheckBox2.TabIndex = 2
        Me._concreteFillupMethodCheckBox2.Text = "その他"
        Me._concreteFillupMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_concreteFillupMethodCheckBox1
        '
        Me._concreteFillupMethodCheckBox1.AutoSize = True
        Me._concreteFillupMethodCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._concreteFillupMethodCheckBox1.Location = New System.Drawing.Point(113, 44)
        Me._concreteFillupMethodCheckBox1.Margin = New System.Windows.Forms.Padding(13, 14, 13, 3)
        Me._concreteFillupMethodCheckBox1.Name = "_concreteFillupMethodCheckBox1"
        Me._concreteFillupMethodCheckBox1.Size = New System.Drawing.Size(138, 17)
        Me._concreteFillupMethodCheckBox1.TabIndex = 1
        Me._concreteFillupMethodCheckBox1.Text = "JASS5-7節、8節に準拠"
        Me._concreteFillupMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(20, 24)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(279, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "打込・締め固め方法、打継ぎ部の処理方法、養生方法："
        '
        '_concreteGroupBox
        '
        Me._concreteGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._concreteGroupBox.Controls.Add(Me._multiSelectableLabel1)
        Me._concreteGroupBox.Controls.Add(Me._concreteCheckBox2)
        Me._concreteGroupBox.Controls.Add(Me._concreteCheckBox1)
        Me._concreteGroupBox.Location = New System.Drawing.Point(26, 30)
        Me._concreteGroupBox.Margin = New System.Windows.Forms.Padding(26, 11, 10, 3)
        Me._concreteGroupBox.Name = "_concreteGroupBox"
        Me._concreteGroupBox.Size = New System.Drawing.Size(603, 75)
        Me._concreteGroupBox.TabIndex = 11
        Me._concreteGroupBox.TabStop = False
        Me._concreteGroupBox.Text = "コンクリート種類"
        '
        '_multiSelectableLabel1
        '
        Me._multiSelectableLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel1.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel1.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel1.Location = New System.Drawing.Point(523, 0)
        Me._multiSelectableLabel1.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel1.Name = "_multiSelectableLabel1"
        Me._multiSelectableLabel1.Size = New System.Drawing.Size(69, 17)
        Me._multiSelectableLabel1.TabIndex = 237
        Me._multiSelectableLabel1.Text = "複数選択可"
        Me._multiSelectableLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_concreteCheckBox2
        '
        Me._concreteCheckBox2.AutoSize = True
        Me._concreteCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._concreteCheckBox2.Location = New System.Drawing.Point(21, 43)
        Me._concreteCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._concreteCheckBox2.Name = "_concreteCheckBox2"
        Me._concreteCheckBox2.Size = New System.Drawing.Size(100, 17)
        Me._concreteCheckBox2.TabIndex = 1
        Me._concreteCheckBox2.Text = "軽量コンクリート"
        Me._concreteCheckBox2.UseVisualStyleBackColor = False
        '
        '_concreteCheckBox1
        '
        Me._concreteCheckBox1.AutoSize = True
        Me._concreteCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._concreteCheckBox1.Location = New System.Drawing.Point(21, 20)
        Me._concreteCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._concreteCheckBox1.Name = "_concreteCheckBox1"
        Me._concreteCheckBox1.Size = New System.Drawing.Size(100, 17)
        Me._concreteCheckBox1.TabIndex = 0
        Me._concreteCheckBox1.Text = "普通コンクリート"
        Me._concreteCheckBox1.UseVisualStyleBackColor = False
        '
        '_cementGroupBox
        '
        Me._cementGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cementGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._cementGroupBox.Controls.Add(Me._cementCheckBox5)
        Me._cementGroupBox.Controls.Add(Me._cementCheckBox4)
        Me._cementGroupBox.Controls.Add(Me._cementCheckBox3)
        Me._cementGroupBox.Controls.Add(Me._cementCheckBox2)
        Me._cementGroupBox.Controls.Add(Me._cementCheckBox1)
        Me._cementGroupBox.Location = New System.Drawing.Point(26, 114)
        Me._cementGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._cementGroupBox.Name = "_cementGroupBox"
        Me._cementGroupBox.Size = New System.Drawing.Size(603, 146)
        Me._cementGroupBox.TabIndex = 12
        Me._cementGroupBox.TabStop = False
        Me._cementGroupBox.Text = "セメント種類"
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(523, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(69, 17)
        Me._multiSelectableLabel2.TabIndex = 237
        Me._multiSelectableLabel2.Text = "複数選択可"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_cementCheckBox5
        '
        Me._cementCheckBox5.AutoSize = True
        Me._cementCheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me._cementCheckBox5.Location = New System.Drawing.Point(21, 115)
        Me._cementCheckBox5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cementCheckBox5.Name = "_cementCheckBox5"
        Me._cementCheckBox5.Size = New System.Drawing.Size(142, 17)
        Me._cementCheckBox5.TabIndex = 4
        Me._cementCheckBox5.Text = "その他のﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
        Me._cementCheckBox5.UseVisualStyleBackColor = False
        '
        '_cementCheckBox4
        '
        Me._cementCheckBox4.AutoSize = True
        Me._cementCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._cementCheckBox4.Location = New System.Drawing.Point(21, 91)
        Me._cementCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cementCheckBox4.Name = "_cementCheckBox4"
        Me._cementCheckBox4.Size = New System.Drawing.Size(77, 17)
        Me._cementCheckBox4.TabIndex = 3
        Me._cementCheckBox4.Text = "高炉ｾﾒﾝﾄ"
        Me._cementCheckBox4.UseVisualStyleBackColor = False
        '
        '_cementCheckBox3
        '
        Me._cementCheckBox3.AutoSize = True
        Me._cementCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._cementCheckBox3.Location = New System.Drawing.Point(21, 67)
        Me._cementCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cementCheckBox3.Name = "_cementCheckBox3"
        Me._cementCheckBox3.Size = New System.Drawing.Size(166, 17)
        Me._cementCheckBox3.TabIndex = 2
        Me._cementCheckBox3.Text = "中庸熱･低熱ﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
        Me._cementCheckBox3.UseVisualStyleBackColor = False
        '
        '_cementCheckBox2
        '
        Me._cementCheckBox2.AutoSize = True
        Me._cementCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._cementCheckBox2.Location = New System.Drawing.Point(21, 43)
        Me._cementCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._cementCheckBox2.Name = "_cementCheckBox2"
        Me._cementCheckBox2.Size = New System.Drawing.Size(100, 17)
        Me._cementCheckBox2.TabIndex = 1
        Me._cementCheckBox2.Text = "ﾌﾗｲｱｯｼｭｾﾒﾝﾄ"
        Me._cementCheckBox2.UseVisualStyleBackColor = False
        '
        '_cementCheckBox1
        '
        Me._cementCheckBox1.AutoSize = True
        Me._cementCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._cementCheckBox1.Location = New System.Drawing.Point(21, 20)
        Me._cementCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._cementCheckBox1.Name = "_cementCheckBox1"
        Me._cementCheckBox1.Size = New System.Drawing.Size(125, 17)
        Me._cementCheckBox1.TabIndex = 0
        Me._cementCheckBox1.Text = "普通ﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
        Me._cementCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 350)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel3.TabIndex = 14
        Me._headerLabel3.Text = "部材の設計・配筋"
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 415)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel4.TabIndex = 17
        Me._headerLabel4.Text = "コンクリートの品質"
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 612)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel5.TabIndex = 0
        Me._headerLabel5.Text = "施工計画"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(26, 556)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 13)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "単位水量："
        '
        '_waterUnitCheckBox1
        '
        Me._waterUnitCheckBox1.AutoSize = True
        Me._waterUnitCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._waterUnitCheckBox1.Location = New System.Drawing.Point(101, 555)
        Me._waterUnitCheckBox1.Margin = New System.Windows.Forms.Padding(13, 9, 13, 3)
        Me._waterUnitCheckBox1.Name = "_waterUnitCheckBox1"
        Me._waterUnitCheckBox1.Size = New System.Drawing.Size(102, 17)
        Me._waterUnitCheckBox1.TabIndex = 20
        Me._waterUnitCheckBox1.Text = "185kg/m3 以下"
        Me._waterUnitCheckBox1.UseVisualStyleBackColor = False
        '
        '_waterUnitCheckBox2
        '
        Me._waterUnitCheckBox2.AutoSize = True
        Me._waterUnitCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._waterUnitCheckBox2.Location = New System.Drawing.Point(220, 555)
        Me._waterUnitCheckBox2.Margin = New System.Windows.Forms.Padding(3, 14, 13, 3)
        Me._waterUnitCheckBox2.Name = "_waterUnitCheckBox2"
        Me._waterUnitCheckBox2.Size = New System.Drawing.Size(57, 17)
        Me._waterUnitCheckBox2.TabIndex = 21
        Me._waterUnitCheckBox2.Text = "その他"
        Me._waterUnitCheckBox2.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(26, 582)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(49, 13)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "空気量："
        '
        '_slumpGroupBox
        '
        Me._slumpGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slumpGroupBox.Controls.Add(Me._multiSelectableLabel4)
        Me._slumpGroupBox.Controls.Add(Me.Label49)
        Me._slumpGroupBox.Controls.Add(Me._slumpCheckBox3)
        Me._slumpGroupBox.Controls.Add(Me._slumpCheckBox2)
        Me._slumpGroupBox.Controls.Add(Me._slumpCheckBox1)
        Me._slumpGroupBox.Location = New System.Drawing.Point(26, 445)
        Me._slumpGroupBox.Margin = New System.Windows.Forms.Padding(13, 11, 10, 3)
        Me._slumpGroupBox.Name = "_slumpGroupBox"
        Me._slumpGroupBox.Size = New System.Drawing.Size(603, 98)
        Me._slumpGroupBox.TabIndex = 18
        Me._slumpGroupBox.TabStop = False
        Me._slumpGroupBox.Text = "スランプ"
        '
        '_multiSelectableLabel4
        '
        Me._multiSelectableLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel4.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel4.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel4.Location = New System.Drawing.Point(523, 0)
        Me._multiSelectableLabel4.Name = "_multiSelectableLabel4"
        Me._multiSelectableLabel4.Size = New System.Drawing.Size(69, 17)
        Me._multiSelectableLabel4.TabIndex = 249
        Me._multiSelectableLabel4.Text = "複数選択可"
        Me._multiSelectableLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(303, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(208, 42)
        Me.Label49.TabIndex = 248
        Me.Label49.Text = "※Ｆｍ等：JASS５における調合管理強度、又は同等の基準強度を示す"
        '
        '_slumpCheckBox3
        '
        Me._slumpCheckBox3.AutoSize = True
        Me._slumpCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._slumpCheckBox3.Location = New System.Drawing.Point(21, 67)
        Me._slumpCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._slumpCheckBox3.Name = "_slumpCheckBox3"
        Me._slumpCheckBox3.Size = New System.Drawing.Size(311, 17)
        Me._slumpCheckBox3.TabIndex = 246
        Me._slumpCheckBox3.Text = "その他　大臣認定書、又はJASS5（2018）解説表3.2の値 等"
        Me._slumpCheckBox3.UseVisualStyleBackColor = False
        '
        '_slumpCheckBox2
        '
        Me._slumpCheckBox2.AutoSize = True
        Me._slumpCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._slumpCheckBox2.Location = New System.Drawing.Point(21, 43)
        Me._slumpCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._slumpCheckBox2.Name = "_slumpCheckBox2"
        Me._slumpCheckBox2.Size = New System.Drawing.Size(260, 17)
        Me._slumpCheckBox2.TabIndex = 245
        Me._slumpCheckBox2.Text = "Fm等が33N/mm2以上の場合、スランプ21cm以下"
        Me._slumpCheckBox2.UseVisualStyleBackColor = False
        '
        '_slumpCheckBox1
        '
        Me._slumpCheckBox1.AutoSize = True
        Me._slumpCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._slumpCheckBox1.Location = New System.Drawing.Point(21, 20)
        Me._slumpCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._slumpCheckBox1.Name = "_slumpCheckBox1"
        Me._slumpCheckBox1.Size = New System.Drawing.Size(260, 17)
        Me._slumpCheckBox1.TabIndex = 0
        Me._slumpCheckBox1.Text = "Fm等が33N/mm2未満の場合、スランプ18cm以下"
        Me._slumpCheckBox1.UseVisualStyleBackColor = False
        '
        '_airCheckBox1
        '
        Me._airCheckBox1.AutoSize = True
        Me._airCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._airCheckBox1.Location = New System.Drawing.Point(101, 581)
        Me._airCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 13, 3)
        Me._airCheckBox1.Name = "_airCheckBox1"
        Me._airCheckBox1.Size = New System.Drawing.Size(62, 17)
        Me._airCheckBox1.TabIndex = 23
        Me._airCheckBox1.Text = "4～6％"
        Me._airCheckBox1.UseVisualStyleBackColor = False
        '
        '_designCoveringWidthCheckBox
        '
        Me._designCoveringWidthCheckBox.AutoSize = True
        Me._designCoveringWidthCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._designCoveringWidthCheckBox.Location = New System.Drawing.Point(135, 384)
        Me._designCoveringWidthCheckBox.Margin = New System.Windows.Forms.Padding(13, 14, 13, 3)
        Me._designCoveringWidthCheckBox.Name = "_designCoveringWidthCheckBox"
        Me._designCoveringWidthCheckBox.Size = New System.Drawing.Size(267, 17)
        Me._designCoveringWidthCheckBox.TabIndex = 16
        Me._designCoveringWidthCheckBox.Text = "施工誤差を考慮した設計かぶり厚さを設定している"
        Me._designCoveringWidthCheckBox.UseVisualStyleBackColor = False
        '
        '_airCheckBox2
        '
        Me._airCheckBox2.AutoSize = True
        Me._airCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._airCheckBox2.Location = New System.Drawing.Point(220, 581)
        Me._airCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 13, 3)
        Me._airCheckBox2.Name = "_airCheckBox2"
        Me._airCheckBox2.Size = New System.Drawing.Size(57, 17)
        Me._airCheckBox2.TabIndex = 24
        Me._airCheckBox2.Text = "その他"
        Me._airCheckBox2.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 385)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "設計かぶり厚さ："
        '
        '_blockOtherStructureMaterialPanel
        '
        Me._blockOtherStructureMaterialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherStructureMaterialPanel.Controls.Add(Me._headerLabel6)
        Me._blockOtherStructureMaterialPanel.Controls.Add(Me._otherStructureMaterialCheckBox)
        Me._blockOtherStructureMaterialPanel.Location = New System.Drawing.Point(0, 927)
        Me._blockOtherStructureMaterialPanel.Margin = New System.Windows.Forms.Padding(0, 11, 0, 3)
        Me._blockOtherStructureMaterialPanel.Name = "_blockOtherStructureMaterialPanel"
        Me._blockOtherStructureMaterialPanel.Size = New System.Drawing.Size(640, 61)
        Me._blockOtherStructureMaterialPanel.TabIndex = 187
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel6.TabIndex = 0
        Me._headerLabel6.Text = "その他の構造部材"
        '
        '_otherStructureMaterialCheckBox
        '
        Me._otherStructureMaterialCheckBox.AutoSize = True
        Me._otherStructureMaterialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherStructureMaterialCheckBox.Location = New System.Drawing.Point(26, 34)
        Me._otherStructureMaterialCheckBox.Margin = New System.Windows.Forms.Padding(13, 14, 13, 3)
        Me._otherStructureMaterialCheckBox.Name = "_otherStructureMaterialCheckBox"
        Me._otherStructureMaterialCheckBox.Size = New System.Drawing.Size(535, 17)
        Me._otherStructureMaterialCheckBox.TabIndex = 16
        Me._otherStructureMaterialCheckBox.Text = "建築基準法施行令第37条、第72条、第74条、第75条、第79条、第79条の3及び第80条の2の規定に適合"
        Me._otherStructureMaterialCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 30)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 20)
        Me._headerLabel1.TabIndex = 0
        Me._headerLabel1.Text = "認定書等"
        '
        '_credentialMethodLabel
        '
        Me._credentialMethodLabel.AutoSize = True
        Me._credentialMethodLabel.Location = New System.Drawing.Point(48, 86)
        Me._credentialMethodLabel.Name = "_credentialMethodLabel"
        Me._credentialMethodLabel.Size = New System.Drawing.Size(61, 13)
        Me._credentialMethodLabel.TabIndex = 2
        Me._credentialMethodLabel.Text = "認定方法："
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 112)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(61, 13)
        Me._credentialNumberLabel.TabIndex = 6
        Me._credentialNumberLabel.Text = "認定番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(113, 108)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 20)
        Me._credentialNumberTextBox.TabIndex = 7
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(301, 85)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(122, 17)
        Me._credentialMethodCheckBox3.TabIndex = 5
        Me._credentialMethodCheckBox3.Text = "特別評価方法認定"
        Me._credentialMethodCheckBox3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(213, 85)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(74, 17)
        Me._credentialMethodCheckBox2.TabIndex = 4
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(113, 85)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(86, 17)
        Me._credentialMethodCheckBox1.TabIndex = 3
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 61)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 11, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(156, 17)
        Me._credentialCheckBox.TabIndex = 1
        Me._credentialCheckBox.Text = "認定書等（品確法）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(3, 11, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(640, 20)
        Me._displayItemHeaderLabel2.TabIndex = 0
        Me._displayItemHeaderLabel2.Text = "3-1 劣化対策等級 (構造躯体等) 鉄筋コンクリート造等"
        '
        '_rankGroupBox
        '
        Me._rankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox3)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox1)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox2)
        Me._rankGroupBox.Location = New System.Drawing.Point(13, 135)
        Me._rankGroupBox.Margin = New System.Windows.Forms.Padding(13, 11, 10, 3)
        Me._rankGroupBox.Name = "_rankGroupBox"
        Me._rankGroupBox.Size = New System.Drawing.Size(616, 48)
        Me._rankGroupBox.TabIndex = 8
        Me._rankGroupBox.TabStop = False
        Me._rankGroupBox.Text = "等級"
        '
        '_rankCheckBox3
        '
        Me._rankCheckBox3.AutoSize = True
        Me._rankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox3.Location = New System.Drawing.Point(160, 20)
        Me._rankCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox3.Name = "_rankCheckBox3"
        Me._rankCheckBox3.Size = New System.Drawing.Size(58, 17)
        Me._rankCheckBox3.TabIndex = 2
        Me._rankCheckBox3.Tag = "1"
        Me._rankCheckBox3.Text = "等級１"
        Me._rankCheckBox3.UseVisualStyleBackColor = False
        '
        '_rankCheckBox1
        '
        Me._rankCheckBox1.AutoSize = True
        Me._rankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox1.Location = New System.Drawing.Point(18, 20)
        Me._rankCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox1.Name = "_rankCheckBox1"
        Me._rankCheckBox1.Size = New System.Drawing.Size(58, 17)
        Me._rankCheckBox1.TabIndex = 0
        Me._rankCheckBox1.Tag = "3"
        Me._rankCheckBox1.Text = "等級３"
        Me._rankCheckBox1.UseVisualStyleBackColor = False
        '
        '_rankCheckBox2
        '
        Me._rankCheckBox2.AutoSize = True
        Me._rankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox2.Location = New System.Drawing.Point(89, 20)
        Me._rankCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox2.Name = "_rankCheckBox2"
        Me._rankCheckBox2.Size = New System.Drawing.Size(58, 17)
        Me._rankCheckBox2.TabIndex = 1
        Me._rankCheckBox2.Tag = "2"
        Me._rankCheckBox2.Text = "等級２"
        Me._rankCheckBox2.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Location = New System.Drawing.Point(650, 8)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 147)
        Me._descriptionPanel.TabIndex = 186
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 36)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(62, 17)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "仕様書"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 36)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(62, 17)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "構造図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(63, 116)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(16, 13)
        Me._descriptionLabel3.TabIndex = 7
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 11)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 11, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 20)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 59)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 20)
        Me._descriptionTextBox1.TabIndex = 4
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 63)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 7, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(38, 13)
        Me._descriptionLabel1.TabIndex = 2
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 89)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(16, 13)
        Me._descriptionLabel2.TabIndex = 5
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 62)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 7, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 86)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 20)
        Me._descriptionTextBox2.TabIndex = 6
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(79, 113)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 20)
        Me._descriptionTextBox3.TabIndex = 8
        '
        'BuildingDeteriorationReinforce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(861, 1023)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingDeteriorationReinforce"
        Me.Text = "BuildingDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._blockMainPanel.ResumeLayout(False)
        Me._blockMainPanel.PerformLayout()
        Me._waterCementRatioGroupBox.ResumeLayout(False)
        Me._waterCementRatioGroupBox.PerformLayout()
        Me._concreteFillupMethodGroupBox.ResumeLayout(False)
        Me._concreteFillupMethodGroupBox.PerformLayout()
        Me._concreteGroupBox.ResumeLayout(False)
        Me._concreteGroupBox.PerformLayout()
        Me._cementGroupBox.ResumeLayout(False)
        Me._cementGroupBox.PerformLayout()
        Me._slumpGroupBox.ResumeLayout(False)
        Me._slumpGroupBox.PerformLayout()
        Me._blockOtherStructureMaterialPanel.ResumeLayout(False)
        Me._blockOtherStructureMaterialPanel.PerformLayout()
        Me._rankGroupBox.ResumeLayout(False)
        Me._rankGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _credentialMethodLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _rankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _rankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slumpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents _slumpCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _slumpCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slumpCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _designCoveringWidthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _airCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _airCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents _waterUnitCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterUnitCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _cementGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _cementCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _cementCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _cementCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _cementCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _cementCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _concreteGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _concreteCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _concreteCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _concreteFillupMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _concreteFillupMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _concreteFillupMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents _waterCementRatioGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _waterCementRatioCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _minCoveringWidthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents _waterCementRatioCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _waterCementRatioCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel4 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel1 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel5 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _otherStructureMaterialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockOtherStructureMaterialPanel As System.Windows.Forms.Panel
    Private WithEvents _popUpButton As System.Windows.Forms.Button
    Friend WithEvents _airOtherComboBox As WheelEventCancelComboBox
End Class
End Namespace
