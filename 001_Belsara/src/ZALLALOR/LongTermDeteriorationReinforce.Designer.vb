Imports Belsara.AST.ASTCommon
Namespace ZALLALOR
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class LongTermDeteriorationReinforce
		Inherits LongTermWorkPageFormBase

		'Form ‚Í Dispose ‚ð„ÔI¹›E¤E›×E²µ‚E¤,»×͸’È²¤E”µE„            		Ä‹AÚ‹¤—Îà EƬŠ’ )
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

		'Windows ˆE²½—\E¤%Œ'¤‚Æ—v‹E¤‚³E›E¹›E¤E
		Private components As System.ComponentModel.IContainer

		'”µ‚±%Œ'¤E“ú¤‚Ævý½›²Ú‹¤±Ðƒ§—E¤mÛ¸“「Øµ»•E
		'ˆE²½—\E¤%Œ'¤E“ú¤‚Ævý½›²Ú‹¤¤‚Ä•ÒE·¤‚E¤»±EË×¤E¹…×
		'ËD'¤E¹…×E–+µÓó±ÙØµ»•E
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me._workAreaPanel = New System.Windows.Forms.Panel
			Me._blockMainPanel = New System.Windows.Forms.Panel
			Me._headerLabel3 = New System.Windows.Forms.Label
			Me._otherCheckBox = New System.Windows.Forms.CheckBox
			Me._headerLabel2 = New System.Windows.Forms.Label
			Me._waterCementRatioGroupBox = New System.Windows.Forms.GroupBox
			Me._popUpButton = New System.Windows.Forms.Button
			Me.Label3 = New System.Windows.Forms.Label
			Me._waterCementRatioCheckBox2 = New System.Windows.Forms.CheckBox
			Me._waterCementRatioCheckBox1 = New System.Windows.Forms.CheckBox
			Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
			Me._headerLabel1 = New System.Windows.Forms.Label
			Me._credentialNumberLabel = New System.Windows.Forms.Label
			Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
			Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
			Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
			Me._credentialCheckBox = New System.Windows.Forms.CheckBox
			Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
			Me._blockMainNewPanel = New System.Windows.Forms.Panel
			Me._concreteFillupMethodGroupBox = New System.Windows.Forms.GroupBox
			Me._multiSelectableLabel5 = New System.Windows.Forms.Label
			Me._concreteFillupMethodCheckBox2 = New System.Windows.Forms.CheckBox
			Me._concreteFillupMethodCheckBox1 = New System.Windows.Forms.CheckBox
			Me.Label51 = New System.Windows.Forms.Label
			Me._headerLabel5 = New System.Windows.Forms.Label
			Me._headerLabel6 = New System.Windows.Forms.Label
			Me._headerLabel7 = New System.Windows.Forms.Label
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
			Me._concreteGroupBox = New System.Windows.Forms.GroupBox
			Me._concreteCheckBox1 = New System.Windows.Forms.CheckBox
			Me._cementGroupBox = New System.Windows.Forms.GroupBox
			Me._multiSelectableLabel2 = New System.Windows.Forms.Label
			Me._cementCheckBox5 = New System.Windows.Forms.CheckBox
			Me._cementCheckBox4 = New System.Windows.Forms.CheckBox
			Me._cementCheckBox3 = New System.Windows.Forms.CheckBox
			Me._cementCheckBox2 = New System.Windows.Forms.CheckBox
			Me._cementCheckBox1 = New System.Windows.Forms.CheckBox
			Me._headerLabel4 = New System.Windows.Forms.Label
			Me._waterCementRatioNewGroupBox = New System.Windows.Forms.GroupBox
			Me._minCoveringWidthCheckBox = New System.Windows.Forms.CheckBox
			Me.Label40 = New System.Windows.Forms.Label
			Me._popUpNewButton = New System.Windows.Forms.Button
			Me.Label39 = New System.Windows.Forms.Label
			Me._waterCementRatioNewCheckBox2 = New System.Windows.Forms.CheckBox
			Me._waterCementRatioNewCheckBox1 = New System.Windows.Forms.CheckBox
			Me._descriptionPanel = New System.Windows.Forms.Panel
			Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
			Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
			Me._descriptionHeaderLabel = New System.Windows.Forms.Label
			Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
			Me._descriptionLabel1 = New System.Windows.Forms.Label
			Me._descriptionLabel2 = New System.Windows.Forms.Label
			Me.Label6 = New System.Windows.Forms.Label
			Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
			Me._evaluationCredentialNumberLabel = New System.Windows.Forms.Label
			Me._evaluationCredentialNumberTextBox = New System.Windows.Forms.TextBox
			Me._evaluationCredentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
			Me._evaluationCredentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
			Me._evaluationCredentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
			Me._workAreaPanel.SuspendLayout()
			Me._blockMainPanel.SuspendLayout()
			Me._waterCementRatioGroupBox.SuspendLayout()
			Me._blockMainNewPanel.SuspendLayout()
			Me._concreteFillupMethodGroupBox.SuspendLayout()
			Me._slumpGroupBox.SuspendLayout()
			Me._concreteGroupBox.SuspendLayout()
			Me._cementGroupBox.SuspendLayout()
			Me._waterCementRatioNewGroupBox.SuspendLayout()
			Me._descriptionPanel.SuspendLayout()
			Me.SuspendLayout()
			'
			'_workAreaPanel
			'
			Me._workAreaPanel.AutoScroll = True
			Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox3)
			Me._workAreaPanel.Controls.Add(Me._evaluationCredentialNumberLabel)
			Me._workAreaPanel.Controls.Add(Me._evaluationCredentialNumberTextBox)
			Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox2)
			Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox1)
			Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
			Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
			Me._workAreaPanel.Controls.Add(Me._headerLabel1)
			Me._workAreaPanel.Controls.Add(Me._credentialNumberLabel)
			Me._workAreaPanel.Controls.Add(Me._credentialNumberTextBox)
			Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox2)
			Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox1)
			Me._workAreaPanel.Controls.Add(Me._credentialCheckBox)
			Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
			Me._workAreaPanel.Controls.Add(Me._blockMainNewPanel)
			Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
			Me._workAreaPanel.Name = "_workAreaPanel"
			Me._workAreaPanel.Size = New System.Drawing.Size(695, 944)
			Me._workAreaPanel.TabIndex = 0
			'
			'_blockMainPanel
			'
			Me._blockMainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._blockMainPanel.Controls.Add(Me._headerLabel3)
			Me._blockMainPanel.Controls.Add(Me._otherCheckBox)
			Me._blockMainPanel.Controls.Add(Me._headerLabel2)
			Me._blockMainPanel.Controls.Add(Me._waterCementRatioGroupBox)
			Me._blockMainPanel.Location = New System.Drawing.Point(0, 177)
			Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
			Me._blockMainPanel.Name = "_blockMainPanel"
			Me._blockMainPanel.Size = New System.Drawing.Size(695, 128)
			Me._blockMainPanel.TabIndex = 11
			'
			'_headerLabel3
			'
			Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel3.Location = New System.Drawing.Point(13, 81)
			Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
			Me._headerLabel3.Name = "_headerLabel3"
			Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel3.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel3.TabIndex = 17
			Me._headerLabel3.Text = "その他の確認項目"
			'
			'_otherCheckBox
			'
			Me._otherCheckBox.AutoSize = True
			Me._otherCheckBox.BackColor = System.Drawing.SystemColors.Control
			Me._otherCheckBox.Location = New System.Drawing.Point(26, 109)
			Me._otherCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._otherCheckBox.Name = "_otherCheckBox"
			Me._otherCheckBox.Size = New System.Drawing.Size(243, 16)
			Me._otherCheckBox.TabIndex = 18
			Me._otherCheckBox.Text = "3-1　劣化対策等級の設計内容説明書による"
			Me._otherCheckBox.UseVisualStyleBackColor = False
			'
			'_headerLabel2
			'
			Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
			Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel2.Name = "_headerLabel2"
			Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel2.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel2.TabIndex = 10
			Me._headerLabel2.Text = "コンクリート・セメント"
			'
			'_waterCementRatioGroupBox
			'
			Me._waterCementRatioGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._waterCementRatioGroupBox.Controls.Add(Me._popUpButton)
			Me._waterCementRatioGroupBox.Controls.Add(Me.Label3)
			Me._waterCementRatioGroupBox.Controls.Add(Me._waterCementRatioCheckBox2)
			Me._waterCementRatioGroupBox.Controls.Add(Me._waterCementRatioCheckBox1)
			Me._waterCementRatioGroupBox.Location = New System.Drawing.Point(26, 28)
			Me._waterCementRatioGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
			Me._waterCementRatioGroupBox.Name = "_waterCementRatioGroupBox"
			Me._waterCementRatioGroupBox.Size = New System.Drawing.Size(658, 40)
			Me._waterCementRatioGroupBox.TabIndex = 13
			Me._waterCementRatioGroupBox.TabStop = False
			Me._waterCementRatioGroupBox.Text = "水セメント比・最小かぶり厚さ"
			'
			'_popUpButton
			'
			Me._popUpButton.Location = New System.Drawing.Point(370, 10)
			Me._popUpButton.Margin = New System.Windows.Forms.Padding(0)
			Me._popUpButton.Name = "_popUpButton"
			Me._popUpButton.Size = New System.Drawing.Size(141, 23)
			Me._popUpButton.TabIndex = 6
			Me._popUpButton.Text = "最小かぶり厚さ基準値"
			Me._popUpButton.UseVisualStyleBackColor = True
			'
			'Label3
			'
			Me.Label3.AutoSize = True
			Me.Label3.Location = New System.Drawing.Point(15, 18)
			Me.Label3.Name = "Label3"
			Me.Label3.Size = New System.Drawing.Size(70, 12)
			Me.Label3.TabIndex = 0
			Me.Label3.Text = "水セメント比："
			'
			'_waterCementRatioCheckBox2
			'
			Me._waterCementRatioCheckBox2.AutoSize = True
			Me._waterCementRatioCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._waterCementRatioCheckBox2.Location = New System.Drawing.Point(197, 17)
			Me._waterCementRatioCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
			Me._waterCementRatioCheckBox2.Name = "_waterCementRatioCheckBox2"
			Me._waterCementRatioCheckBox2.Size = New System.Drawing.Size(72, 16)
			Me._waterCementRatioCheckBox2.TabIndex = 2
			Me._waterCementRatioCheckBox2.Text = "50％以下"
			Me._waterCementRatioCheckBox2.UseVisualStyleBackColor = False
			'
			'_waterCementRatioCheckBox1
			'
			Me._waterCementRatioCheckBox1.AutoSize = True
			Me._waterCementRatioCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._waterCementRatioCheckBox1.Location = New System.Drawing.Point(109, 17)
			Me._waterCementRatioCheckBox1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._waterCementRatioCheckBox1.Name = "_waterCementRatioCheckBox1"
			Me._waterCementRatioCheckBox1.Size = New System.Drawing.Size(72, 16)
			Me._waterCementRatioCheckBox1.TabIndex = 1
			Me._waterCementRatioCheckBox1.Text = "45％以下"
			Me._waterCementRatioCheckBox1.UseVisualStyleBackColor = False
			'
			'_displayItemHeaderLabel2
			'
			Me._displayItemHeaderLabel2.AutoSize = True
			Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(260, 3)
			Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
			Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
			Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(435, 12)
			Me._displayItemHeaderLabel2.TabIndex = 246
			Me._displayItemHeaderLabel2.Text = "※性能評価3-1劣化対策が等級3以外の場合はERIホームページの帳票を活用してください"
			'
			'_headerLabel1
			'
			Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel1.Location = New System.Drawing.Point(13, 28)
			Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel1.Name = "_headerLabel1"
			Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel1.Size = New System.Drawing.Size(822, 18)
			Me._headerLabel1.TabIndex = 0
			Me._headerLabel1.Text = "認定書等"
			'
			'_credentialNumberLabel
			'
			Me._credentialNumberLabel.AutoSize = True
			Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 151)
			Me._credentialNumberLabel.Name = "_credentialNumberLabel"
			Me._credentialNumberLabel.Size = New System.Drawing.Size(35, 12)
			Me._credentialNumberLabel.TabIndex = 9
			Me._credentialNumberLabel.Text = "番号："
			'
			'_credentialNumberTextBox
			'
			Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
			Me._credentialNumberTextBox.Location = New System.Drawing.Point(89, 148)
			Me._credentialNumberTextBox.MaxLength = 30
			Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
			Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
			Me._credentialNumberTextBox.TabIndex = 10
			'
			'_credentialMethodCheckBox2
			'
			Me._credentialMethodCheckBox2.AutoSize = True
			Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(178, 126)
			Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
			Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
			Me._credentialMethodCheckBox2.TabIndex = 8
			Me._credentialMethodCheckBox2.Text = "同等性証明"
			Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
			'
			'_credentialMethodCheckBox1
			'
			Me._credentialMethodCheckBox1.AutoSize = True
			Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(50, 126)
			Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
			Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(108, 16)
			Me._credentialMethodCheckBox1.TabIndex = 7
			Me._credentialMethodCheckBox1.Text = "型式性能確認書"
			Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
			'
			'_credentialCheckBox
			'
			Me._credentialCheckBox.AutoSize = True
			Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
			Me._credentialCheckBox.Location = New System.Drawing.Point(26, 56)
			Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
			Me._credentialCheckBox.Name = "_credentialCheckBox"
			Me._credentialCheckBox.Size = New System.Drawing.Size(166, 16)
			Me._credentialCheckBox.TabIndex = 1
			Me._credentialCheckBox.Text = "認定書等（長期優良）の活用"
			Me._credentialCheckBox.UseVisualStyleBackColor = False
			'
			'_displayItemHeaderLabel1
			'
			Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
			Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
			Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
			Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
			Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(835, 18)
			Me._displayItemHeaderLabel1.TabIndex = 0
			Me._displayItemHeaderLabel1.Text = "1.構造躯体等の劣化対策 鉄筋コンクリート造等"
			'
			'_blockMainNewPanel
			'
			Me._blockMainNewPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._blockMainNewPanel.Controls.Add(Me._concreteFillupMethodGroupBox)
			Me._blockMainNewPanel.Controls.Add(Me._headerLabel5)
			Me._blockMainNewPanel.Controls.Add(Me._headerLabel6)
			Me._blockMainNewPanel.Controls.Add(Me._headerLabel7)
			Me._blockMainNewPanel.Controls.Add(Me.Label46)
			Me._blockMainNewPanel.Controls.Add(Me._waterUnitCheckBox1)
			Me._blockMainNewPanel.Controls.Add(Me._waterUnitCheckBox2)
			Me._blockMainNewPanel.Controls.Add(Me.Label48)
			Me._blockMainNewPanel.Controls.Add(Me._slumpGroupBox)
			Me._blockMainNewPanel.Controls.Add(Me._airCheckBox1)
			Me._blockMainNewPanel.Controls.Add(Me._designCoveringWidthCheckBox)
			Me._blockMainNewPanel.Controls.Add(Me._airCheckBox2)
			Me._blockMainNewPanel.Controls.Add(Me.Label9)
			Me._blockMainNewPanel.Controls.Add(Me._concreteGroupBox)
			Me._blockMainNewPanel.Controls.Add(Me._cementGroupBox)
			Me._blockMainNewPanel.Controls.Add(Me._headerLabel4)
			Me._blockMainNewPanel.Controls.Add(Me._waterCementRatioNewGroupBox)
			Me._blockMainNewPanel.Location = New System.Drawing.Point(0, 310)
			Me._blockMainNewPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
			Me._blockMainNewPanel.Name = "_blockMainNewPanel"
			Me._blockMainNewPanel.Size = New System.Drawing.Size(695, 634)
			Me._blockMainNewPanel.TabIndex = 12
			'
			'_concreteFillupMethodGroupBox
			'
			Me._concreteFillupMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._concreteFillupMethodGroupBox.Controls.Add(Me._multiSelectableLabel5)
			Me._concreteFillupMethodGroupBox.Controls.Add(Me._concreteFillupMethodCheckBox2)
			Me._concreteFillupMethodGroupBox.Controls.Add(Me._concreteFillupMethodCheckBox1)
			Me._concreteFillupMethodGroupBox.Controls.Add(Me.Label51)
			Me._concreteFillupMethodGroupBox.Location = New System.Drawing.Point(26, 564)
			Me._concreteFillupMethodGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
			Me._concreteFillupMethodGroupBox.Name = "_concreteFillupMethodGroupBox"
			Me._concreteFillupMethodGroupBox.Size = New System.Drawing.Size(658, 68)
			Me._concreteFillupMethodGroupBox.TabIndex = 25
			Me._concreteFillupMethodGroupBox.TabStop = False
			Me._concreteFillupMethodGroupBox.Text = "コンクリートの充填方法等"
			'
			'_multiSelectableLabel5
			'
			Me._multiSelectableLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._multiSelectableLabel5.BackColor = System.Drawing.Color.Green
			Me._multiSelectableLabel5.ForeColor = System.Drawing.Color.White
			Me._multiSelectableLabel5.Location = New System.Drawing.Point(578, 0)
			Me._multiSelectableLabel5.Name = "_multiSelectableLabel5"
			Me._multiSelectableLabel5.Size = New System.Drawing.Size(69, 16)
			Me._multiSelectableLabel5.TabIndex = 237
			Me._multiSelectableLabel5.Text = "複数選択可"
			Me._multiSelectableLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'_concreteFillupMethodCheckBox2
			'
			Me._concreteFillupMethodCheckBox2.AutoSize = True
			Me._concreteFillupMethodCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._concreteFillupMethodCheckBox2.Location = New System.Drawing.Point(283, 41)
			Me._concreteFillupMethodCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
			Me._concreteFillupMethodCheckBox2.Name = "_concreteFillupMethodCheckBox2"
			Me._concreteFillupMethodCheckBox2.Size = New System.Drawing.Size(55, 16)
			Me._concreteFillupMethodCheckBox2.TabIndex = 2
			Me._concreteFillupMethodCheckBox2.Text = "その他"
			Me._concreteFillupMethodCheckBox2.UseVisualStyleBackColor = False
			'
			'_concreteFillupMethodCheckBox1
			'
			Me._concreteFillupMethodCheckBox1.AutoSize = True
			Me._concreteFillupMethodCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._concreteFillupMethodCheckBox1.Location = New System.Drawing.Point(113, 41)
			Me._concreteFillupMethodCheckBox1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._concreteFillupMethodCheckBox1.Name = "_concreteFillupMethodCheckBox1"
			Me._concreteFillupMethodCheckBox1.Size = New System.Drawing.Size(142, 16)
			Me._concreteFillupMethodCheckBox1.TabIndex = 1
			Me._concreteFillupMethodCheckBox1.Text = "JASS5-7節、8節に準拠"
			Me._concreteFillupMethodCheckBox1.UseVisualStyleBackColor = False
			'
			'Label51
			'
			Me.Label51.AutoSize = True
			Me.Label51.Location = New System.Drawing.Point(20, 22)
			Me.Label51.Name = "Label51"
			Me.Label51.Size = New System.Drawing.Size(277, 12)
			Me.Label51.TabIndex = 0
			Me.Label51.Text = "打込・締め固め方法、打継ぎ部の処理方法、養生方法："
			'
			'_headerLabel5
			'
			Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel5.Location = New System.Drawing.Point(13, 294)
			Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel5.Name = "_headerLabel5"
			Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel5.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel5.TabIndex = 13
			Me._headerLabel5.Text = "部材の設計・配筋"
			'
			'_headerLabel6
			'
			Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel6.Location = New System.Drawing.Point(13, 354)
			Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel6.Name = "_headerLabel6"
			Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel6.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel6.TabIndex = 16
			Me._headerLabel6.Text = "コンクリートの品質"
			'
			'_headerLabel7
			'
			Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel7.Location = New System.Drawing.Point(13, 536)
			Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel7.Name = "_headerLabel7"
			Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel7.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel7.TabIndex = 24
			Me._headerLabel7.Text = "施工計画"
			'
			'Label46
			'
			Me.Label46.AutoSize = True
			Me.Label46.Location = New System.Drawing.Point(26, 484)
			Me.Label46.Name = "Label46"
			Me.Label46.Size = New System.Drawing.Size(59, 12)
			Me.Label46.TabIndex = 18
			Me.Label46.Text = "単位水量："
			'
			'_waterUnitCheckBox1
			'
			Me._waterUnitCheckBox1.AutoSize = True
			Me._waterUnitCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._waterUnitCheckBox1.Location = New System.Drawing.Point(101, 483)
			Me._waterUnitCheckBox1.Margin = New System.Windows.Forms.Padding(13, 8, 13, 3)
			Me._waterUnitCheckBox1.Name = "_waterUnitCheckBox1"
			Me._waterUnitCheckBox1.Size = New System.Drawing.Size(103, 16)
			Me._waterUnitCheckBox1.TabIndex = 19
			Me._waterUnitCheckBox1.Text = "185kg/m3 以下"
			Me._waterUnitCheckBox1.UseVisualStyleBackColor = False
			'
			'_waterUnitCheckBox2
			'
			Me._waterUnitCheckBox2.AutoSize = True
			Me._waterUnitCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._waterUnitCheckBox2.Location = New System.Drawing.Point(220, 483)
			Me._waterUnitCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
			Me._waterUnitCheckBox2.Name = "_waterUnitCheckBox2"
			Me._waterUnitCheckBox2.Size = New System.Drawing.Size(55, 16)
			Me._waterUnitCheckBox2.TabIndex = 20
			Me._waterUnitCheckBox2.Text = "その他"
			Me._waterUnitCheckBox2.UseVisualStyleBackColor = False
			'
			'Label48
			'
			Me.Label48.AutoSize = True
			Me.Label48.Location = New System.Drawing.Point(26, 508)
			Me.Label48.Name = "Label48"
			Me.Label48.Size = New System.Drawing.Size(47, 12)
			Me.Label48.TabIndex = 21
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
			Me._slumpGroupBox.Location = New System.Drawing.Point(26, 382)
			Me._slumpGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
			Me._slumpGroupBox.Name = "_slumpGroupBox"
			Me._slumpGroupBox.Size = New System.Drawing.Size(658, 90)
			Me._slumpGroupBox.TabIndex = 17
			Me._slumpGroupBox.TabStop = False
			Me._slumpGroupBox.Text = "スランプ"
			'
			'_multiSelectableLabel4
			'
			Me._multiSelectableLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._multiSelectableLabel4.BackColor = System.Drawing.Color.Green
			Me._multiSelectableLabel4.ForeColor = System.Drawing.Color.White
			Me._multiSelectableLabel4.Location = New System.Drawing.Point(578, 0)
			Me._multiSelectableLabel4.Name = "_multiSelectableLabel4"
			Me._multiSelectableLabel4.Size = New System.Drawing.Size(69, 16)
			Me._multiSelectableLabel4.TabIndex = 249
			Me._multiSelectableLabel4.Text = "複数選択可"
			Me._multiSelectableLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'Label49
			'
			Me.Label49.ForeColor = System.Drawing.Color.Red
			Me.Label49.Location = New System.Drawing.Point(303, 18)
			Me.Label49.Name = "Label49"
			Me.Label49.Size = New System.Drawing.Size(208, 39)
			Me.Label49.TabIndex = 3
			Me.Label49.Text = "※Fq等：JASS５における品質基準強度、又は同等の基準強度を示す"
			'
			'_slumpCheckBox3
			'
			Me._slumpCheckBox3.AutoSize = True
			Me._slumpCheckBox3.BackColor = System.Drawing.SystemColors.Control
			Me._slumpCheckBox3.Location = New System.Drawing.Point(21, 62)
			Me._slumpCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
			Me._slumpCheckBox3.Name = "_slumpCheckBox3"
			Me._slumpCheckBox3.Size = New System.Drawing.Size(312, 16)
			Me._slumpCheckBox3.TabIndex = 2
			Me._slumpCheckBox3.Text = "その他　大臣認定書、又はJASS5（2018）解説表3.2の値 等"
			Me._slumpCheckBox3.UseVisualStyleBackColor = False
			'
			'_slumpCheckBox2
			'
			Me._slumpCheckBox2.AutoSize = True
			Me._slumpCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._slumpCheckBox2.Location = New System.Drawing.Point(21, 40)
			Me._slumpCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
			Me._slumpCheckBox2.Name = "_slumpCheckBox2"
			Me._slumpCheckBox2.Size = New System.Drawing.Size(261, 16)
			Me._slumpCheckBox2.TabIndex = 1
			Me._slumpCheckBox2.Text = "Fq等が33N/mm2以上の場合、スランプ21cm以下"
			Me._slumpCheckBox2.UseVisualStyleBackColor = False
			'
			'_slumpCheckBox1
			'
			Me._slumpCheckBox1.AutoSize = True
			Me._slumpCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._slumpCheckBox1.Location = New System.Drawing.Point(21, 18)
			Me._slumpCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
			Me._slumpCheckBox1.Name = "_slumpCheckBox1"
			Me._slumpCheckBox1.Size = New System.Drawing.Size(261, 16)
			Me._slumpCheckBox1.TabIndex = 0
			Me._slumpCheckBox1.Text = "Fq等が33N/mm2未満の場合、スランプ18cm以下"
			Me._slumpCheckBox1.UseVisualStyleBackColor = False
			'
			'_airCheckBox1
			'
			Me._airCheckBox1.AutoSize = True
			Me._airCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._airCheckBox1.Location = New System.Drawing.Point(101, 507)
			Me._airCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 13, 3)
			Me._airCheckBox1.Name = "_airCheckBox1"
			Me._airCheckBox1.Size = New System.Drawing.Size(60, 16)
			Me._airCheckBox1.TabIndex = 22
			Me._airCheckBox1.Text = "4～6％"
			Me._airCheckBox1.UseVisualStyleBackColor = False
			'
			'_designCoveringWidthCheckBox
			'
			Me._designCoveringWidthCheckBox.AutoSize = True
			Me._designCoveringWidthCheckBox.BackColor = System.Drawing.SystemColors.Control
			Me._designCoveringWidthCheckBox.Location = New System.Drawing.Point(135, 325)
			Me._designCoveringWidthCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._designCoveringWidthCheckBox.Name = "_designCoveringWidthCheckBox"
			Me._designCoveringWidthCheckBox.Size = New System.Drawing.Size(265, 16)
			Me._designCoveringWidthCheckBox.TabIndex = 15
			Me._designCoveringWidthCheckBox.Text = "施工誤差を考慮した設計かぶり厚さを設定している"
			Me._designCoveringWidthCheckBox.UseVisualStyleBackColor = False
			'
			'_airCheckBox2
			'
			Me._airCheckBox2.AutoSize = True
			Me._airCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._airCheckBox2.Location = New System.Drawing.Point(220, 507)
			Me._airCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 13, 3)
			Me._airCheckBox2.Name = "_airCheckBox2"
			Me._airCheckBox2.Size = New System.Drawing.Size(55, 16)
			Me._airCheckBox2.TabIndex = 23
			Me._airCheckBox2.Text = "その他"
			Me._airCheckBox2.UseVisualStyleBackColor = False
			'
			'Label9
			'
			Me.Label9.AutoSize = True
			Me.Label9.Location = New System.Drawing.Point(26, 326)
			Me.Label9.Name = "Label9"
			Me.Label9.Size = New System.Drawing.Size(83, 12)
			Me.Label9.TabIndex = 14
			Me.Label9.Text = "設計かぶり厚さ："
			'
			'_concreteGroupBox
			'
			Me._concreteGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._concreteGroupBox.Controls.Add(Me._concreteCheckBox1)
			Me._concreteGroupBox.Location = New System.Drawing.Point(26, 28)
			Me._concreteGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
			Me._concreteGroupBox.Name = "_concreteGroupBox"
			Me._concreteGroupBox.Size = New System.Drawing.Size(658, 40)
			Me._concreteGroupBox.TabIndex = 10
			Me._concreteGroupBox.TabStop = False
			Me._concreteGroupBox.Text = "コンクリート種類"
			'
			'_concreteCheckBox1
			'
			Me._concreteCheckBox1.AutoSize = True
			Me._concreteCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._concreteCheckBox1.Location = New System.Drawing.Point(21, 18)
			Me._concreteCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
			Me._concreteCheckBox1.Name = "_concreteCheckBox1"
			Me._concreteCheckBox1.Size = New System.Drawing.Size(98, 16)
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
			Me._cementGroupBox.Location = New System.Drawing.Point(26, 76)
			Me._cementGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
			Me._cementGroupBox.Name = "_cementGroupBox"
			Me._cementGroupBox.Size = New System.Drawing.Size(658, 135)
			Me._cementGroupBox.TabIndex = 11
			Me._cementGroupBox.TabStop = False
			Me._cementGroupBox.Text = "セメント種類"
			'
			'_multiSelectableLabel2
			'
			Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
			Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
			Me._multiSelectableLabel2.Location = New System.Drawing.Point(578, 0)
			Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
			Me._multiSelectableLabel2.Size = New System.Drawing.Size(69, 16)
			Me._multiSelectableLabel2.TabIndex = 237
			Me._multiSelectableLabel2.Text = "複数選択可"
			Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'_cementCheckBox5
			'
			Me._cementCheckBox5.AutoSize = True
			Me._cementCheckBox5.BackColor = System.Drawing.SystemColors.Control
			Me._cementCheckBox5.Location = New System.Drawing.Point(21, 106)
			Me._cementCheckBox5.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
			Me._cementCheckBox5.Name = "_cementCheckBox5"
			Me._cementCheckBox5.Size = New System.Drawing.Size(140, 16)
			Me._cementCheckBox5.TabIndex = 4
			Me._cementCheckBox5.Text = "その他のﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
			Me._cementCheckBox5.UseVisualStyleBackColor = False
			'
			'_cementCheckBox4
			'
			Me._cementCheckBox4.AutoSize = True
			Me._cementCheckBox4.BackColor = System.Drawing.SystemColors.Control
			Me._cementCheckBox4.Location = New System.Drawing.Point(21, 84)
			Me._cementCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
			Me._cementCheckBox4.Name = "_cementCheckBox4"
			Me._cementCheckBox4.Size = New System.Drawing.Size(75, 16)
			Me._cementCheckBox4.TabIndex = 3
			Me._cementCheckBox4.Text = "高炉ｾﾒﾝﾄ"
			Me._cementCheckBox4.UseVisualStyleBackColor = False
			'
			'_cementCheckBox3
			'
			Me._cementCheckBox3.AutoSize = True
			Me._cementCheckBox3.BackColor = System.Drawing.SystemColors.Control
			Me._cementCheckBox3.Location = New System.Drawing.Point(21, 62)
			Me._cementCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
			Me._cementCheckBox3.Name = "_cementCheckBox3"
			Me._cementCheckBox3.Size = New System.Drawing.Size(164, 16)
			Me._cementCheckBox3.TabIndex = 2
			Me._cementCheckBox3.Text = "中庸熱･低熱ﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
			Me._cementCheckBox3.UseVisualStyleBackColor = False
			'
			'_cementCheckBox2
			'
			Me._cementCheckBox2.AutoSize = True
			Me._cementCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._cementCheckBox2.Location = New System.Drawing.Point(21, 40)
			Me._cementCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
			Me._cementCheckBox2.Name = "_cementCheckBox2"
			Me._cementCheckBox2.Size = New System.Drawing.Size(98, 16)
			Me._cementCheckBox2.TabIndex = 1
			Me._cementCheckBox2.Text = "ﾌﾗｲｱｯｼｭｾﾒﾝﾄ"
			Me._cementCheckBox2.UseVisualStyleBackColor = False
			'
			'_cementCheckBox1
			'
			Me._cementCheckBox1.AutoSize = True
			Me._cementCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._cementCheckBox1.Location = New System.Drawing.Point(21, 18)
			Me._cementCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
			Me._cementCheckBox1.Name = "_cementCheckBox1"
			Me._cementCheckBox1.Size = New System.Drawing.Size(123, 16)
			Me._cementCheckBox1.TabIndex = 0
			Me._cementCheckBox1.Text = "普通ﾎﾟﾙﾄﾗﾝﾄﾞｾﾒﾝﾄ"
			Me._cementCheckBox1.UseVisualStyleBackColor = False
			'
			'_headerLabel4
			'
			Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._headerLabel4.Location = New System.Drawing.Point(13, 0)
			Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._headerLabel4.Name = "_headerLabel4"
			Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
			Me._headerLabel4.Size = New System.Drawing.Size(682, 18)
			Me._headerLabel4.TabIndex = 9
			Me._headerLabel4.Text = "コンクリート・セメント"
			'
			'_waterCementRatioNewGroupBox
			'
			Me._waterCementRatioNewGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me._minCoveringWidthCheckBox)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me.Label40)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me._popUpNewButton)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me.Label39)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me._waterCementRatioNewCheckBox2)
			Me._waterCementRatioNewGroupBox.Controls.Add(Me._waterCementRatioNewCheckBox1)
			Me._waterCementRatioNewGroupBox.Location = New System.Drawing.Point(26, 219)
			Me._waterCementRatioNewGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
			Me._waterCementRatioNewGroupBox.Name = "_waterCementRatioNewGroupBox"
			Me._waterCementRatioNewGroupBox.Size = New System.Drawing.Size(658, 62)
			Me._waterCementRatioNewGroupBox.TabIndex = 12
			Me._waterCementRatioNewGroupBox.TabStop = False
			Me._waterCementRatioNewGroupBox.Text = "水セメント比・最小かぶり厚さ"
			'
			'_minCoveringWidthCheckBox
			'
			Me._minCoveringWidthCheckBox.AutoSize = True
			Me._minCoveringWidthCheckBox.BackColor = System.Drawing.SystemColors.Control
			Me._minCoveringWidthCheckBox.Location = New System.Drawing.Point(109, 39)
			Me._minCoveringWidthCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._minCoveringWidthCheckBox.Name = "_minCoveringWidthCheckBox"
			Me._minCoveringWidthCheckBox.Size = New System.Drawing.Size(203, 16)
			Me._minCoveringWidthCheckBox.TabIndex = 4
			Me._minCoveringWidthCheckBox.Text = "水セメント比に応じたかぶり厚さを確保"
			Me._minCoveringWidthCheckBox.UseVisualStyleBackColor = False
			'
			'Label40
			'
			Me.Label40.AutoSize = True
			Me.Label40.Location = New System.Drawing.Point(15, 40)
			Me.Label40.Name = "Label40"
			Me.Label40.Size = New System.Drawing.Size(83, 12)
			Me.Label40.TabIndex = 3
			Me.Label40.Text = "最小かぶり厚さ："
			'
			'_popUpNewButton
			'
			Me._popUpNewButton.Location = New System.Drawing.Point(370, 32)
			Me._popUpNewButton.Margin = New System.Windows.Forms.Padding(0)
			Me._popUpNewButton.Name = "_popUpNewButton"
			Me._popUpNewButton.Size = New System.Drawing.Size(141, 23)
			Me._popUpNewButton.TabIndex = 5
			Me._popUpNewButton.Text = "最小かぶり厚さ基準値"
			Me._popUpNewButton.UseVisualStyleBackColor = True
			'
			'Label39
			'
			Me.Label39.AutoSize = True
			Me.Label39.Location = New System.Drawing.Point(15, 18)
			Me.Label39.Name = "Label39"
			Me.Label39.Size = New System.Drawing.Size(70, 12)
			Me.Label39.TabIndex = 0
			Me.Label39.Text = "水セメント比："
			'
			'_waterCementRatioNewCheckBox2
			'
			Me._waterCementRatioNewCheckBox2.AutoSize = True
			Me._waterCementRatioNewCheckBox2.BackColor = System.Drawing.SystemColors.Control
			Me._waterCementRatioNewCheckBox2.Location = New System.Drawing.Point(197, 17)
			Me._waterCementRatioNewCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
			Me._waterCementRatioNewCheckBox2.Name = "_waterCementRatioNewCheckBox2"
			Me._waterCementRatioNewCheckBox2.Size = New System.Drawing.Size(72, 16)
			Me._waterCementRatioNewCheckBox2.TabIndex = 2
			Me._waterCementRatioNewCheckBox2.Text = "50％以下"
			Me._waterCementRatioNewCheckBox2.UseVisualStyleBackColor = False
			'
			'_waterCementRatioNewCheckBox1
			'
			Me._waterCementRatioNewCheckBox1.AutoSize = True
			Me._waterCementRatioNewCheckBox1.BackColor = System.Drawing.SystemColors.Control
			Me._waterCementRatioNewCheckBox1.Location = New System.Drawing.Point(109, 17)
			Me._waterCementRatioNewCheckBox1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
			Me._waterCementRatioNewCheckBox1.Name = "_waterCementRatioNewCheckBox1"
			Me._waterCementRatioNewCheckBox1.Size = New System.Drawing.Size(72, 16)
			Me._waterCementRatioNewCheckBox1.TabIndex = 1
			Me._waterCementRatioNewCheckBox1.Text = "45％以下"
			Me._waterCementRatioNewCheckBox1.UseVisualStyleBackColor = False
			'
			'_descriptionPanel
			'
			Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
			Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
			Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
			Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
			Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
			Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
			Me._descriptionPanel.Controls.Add(Me.Label6)
			Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
			Me._descriptionPanel.Location = New System.Drawing.Point(705, 7)
			Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
			Me._descriptionPanel.Name = "_descriptionPanel"
			Me._descriptionPanel.Size = New System.Drawing.Size(201, 111)
			Me._descriptionPanel.TabIndex = 187
			'
			'_descriptionCheckBox1
			'
			Me._descriptionCheckBox1.AutoSize = True
			Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
			Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
			Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
			Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
			Me._descriptionCheckBox1.TabIndex = 0
			Me._descriptionCheckBox1.Text = "仕様書"
			Me._descriptionCheckBox1.UseVisualStyleBackColor = True
			'
			'_descriptionCheckBox2
			'
			Me._descriptionCheckBox2.AutoSize = True
			Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
			Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
			Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
			Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
			Me._descriptionCheckBox2.TabIndex = 1
			Me._descriptionCheckBox2.Text = "構造図"
			Me._descriptionCheckBox2.UseVisualStyleBackColor = True
			'
			'_descriptionHeaderLabel
			'
			Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me._descriptionHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
			Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
			Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
			Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
			Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
			Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
			Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
			Me._descriptionHeaderLabel.TabIndex = 69
			Me._descriptionHeaderLabel.Text = "記載図書"
			'
			'_descriptionTextBox1
			'
			Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
			Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 54)
			Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
			Me._descriptionTextBox1.Name = "_descriptionTextBox1"
			Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
			Me._descriptionTextBox1.TabIndex = 4
			'
			'_descriptionLabel1
			'
			Me._descriptionLabel1.AutoSize = True
			Me._descriptionLabel1.Location = New System.Drawing.Point(12, 58)
			Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
			Me._descriptionLabel1.Name = "_descriptionLabel1"
			Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
			Me._descriptionLabel1.TabIndex = 2
			Me._descriptionLabel1.Text = "その他"
			'
			'_descriptionLabel2
			'
			Me._descriptionLabel2.AutoSize = True
			Me._descriptionLabel2.Location = New System.Drawing.Point(63, 82)
			Me._descriptionLabel2.Name = "_descriptionLabel2"
			Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
			Me._descriptionLabel2.TabIndex = 5
			Me._descriptionLabel2.Text = "2."
			'
			'Label6
			'
			Me.Label6.AutoSize = True
			Me.Label6.Location = New System.Drawing.Point(63, 57)
			Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
			Me.Label6.Name = "Label6"
			Me.Label6.Size = New System.Drawing.Size(13, 12)
			Me.Label6.TabIndex = 3
			Me.Label6.Text = "1."
			'
			'_descriptionTextBox2
			'
			Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
			Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 79)
			Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
			Me._descriptionTextBox2.Name = "_descriptionTextBox2"
			Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
			Me._descriptionTextBox2.TabIndex = 6
			'
			'_evaluationCredentialNumberLabel
			'
			Me._evaluationCredentialNumberLabel.AutoSize = True
			Me._evaluationCredentialNumberLabel.Location = New System.Drawing.Point(48, 103)
			Me._evaluationCredentialNumberLabel.Name = "_evaluationCredentialNumberLabel"
			Me._evaluationCredentialNumberLabel.Size = New System.Drawing.Size(35, 12)
			Me._evaluationCredentialNumberLabel.TabIndex = 5
			Me._evaluationCredentialNumberLabel.Text = "番号："
			'
			'_evaluationCredentialNumberTextBox
			'
			Me._evaluationCredentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
			Me._evaluationCredentialNumberTextBox.Location = New System.Drawing.Point(89, 100)
			Me._evaluationCredentialNumberTextBox.MaxLength = 30
			Me._evaluationCredentialNumberTextBox.Name = "_evaluationCredentialNumberTextBox"
			Me._evaluationCredentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
			Me._evaluationCredentialNumberTextBox.TabIndex = 6
			'
			'_evaluationCredentialMethodCheckBox2
			'
			Me._evaluationCredentialMethodCheckBox2.AutoSize = True
			Me._evaluationCredentialMethodCheckBox2.Location = New System.Drawing.Point(136, 78)
			Me._evaluationCredentialMethodCheckBox2.Name = "_evaluationCredentialMethodCheckBox2"
			Me._evaluationCredentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
			Me._evaluationCredentialMethodCheckBox2.TabIndex = 3
			Me._evaluationCredentialMethodCheckBox2.Text = "製造者認定"
			Me._evaluationCredentialMethodCheckBox2.UseVisualStyleBackColor = True
			'
			'_evaluationCredentialMethodCheckBox1
			'
			Me._evaluationCredentialMethodCheckBox1.AutoSize = True
			Me._evaluationCredentialMethodCheckBox1.Location = New System.Drawing.Point(50, 78)
			Me._evaluationCredentialMethodCheckBox1.Name = "_evaluationCredentialMethodCheckBox1"
			Me._evaluationCredentialMethodCheckBox1.Size = New System.Drawing.Size(72, 16)
			Me._evaluationCredentialMethodCheckBox1.TabIndex = 2
			Me._evaluationCredentialMethodCheckBox1.Text = "型式認定"
			Me._evaluationCredentialMethodCheckBox1.UseVisualStyleBackColor = True
			'
			'_evaluationCredentialMethodCheckBox3
			'
			Me._evaluationCredentialMethodCheckBox3.AutoSize = True
			Me._evaluationCredentialMethodCheckBox3.Location = New System.Drawing.Point(234, 78)
			Me._evaluationCredentialMethodCheckBox3.Name = "_evaluationCredentialMethodCheckBox3"
			Me._evaluationCredentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
			Me._evaluationCredentialMethodCheckBox3.TabIndex = 4
			Me._evaluationCredentialMethodCheckBox3.Text = "特認"
			Me._evaluationCredentialMethodCheckBox3.UseVisualStyleBackColor = True
			'
			'LongTermDeteriorationReinforce
			'
			Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.AutoScroll = True
			Me.ClientSize = New System.Drawing.Size(917, 759)
			Me.Controls.Add(Me._descriptionPanel)
			Me.Controls.Add(Me._workAreaPanel)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
			Me.Name = "LongTermDeteriorationReinforce"
			Me.Text = "LongTermDeterioration"
			Me._workAreaPanel.ResumeLayout(False)
			Me._workAreaPanel.PerformLayout()
			Me._blockMainPanel.ResumeLayout(False)
			Me._blockMainPanel.PerformLayout()
			Me._waterCementRatioGroupBox.ResumeLayout(False)
			Me._waterCementRatioGroupBox.PerformLayout()
			Me._blockMainNewPanel.ResumeLayout(False)
			Me._blockMainNewPanel.PerformLayout()
			Me._concreteFillupMethodGroupBox.ResumeLayout(False)
			Me._concreteFillupMethodGroupBox.PerformLayout()
			Me._slumpGroupBox.ResumeLayout(False)
			Me._slumpGroupBox.PerformLayout()
			Me._concreteGroupBox.ResumeLayout(False)
			Me._concreteGroupBox.PerformLayout()
			Me._cementGroupBox.ResumeLayout(False)
			Me._cementGroupBox.PerformLayout()
			Me._waterCementRatioNewGroupBox.ResumeLayout(False)
			Me._waterCementRatioNewGroupBox.PerformLayout()
			Me._descriptionPanel.ResumeLayout(False)
			Me._descriptionPanel.PerformLayout()
			Me.ResumeLayout(False)

		End Sub
		Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
		Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
		Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
		Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
		Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
		Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
		Friend WithEvents _waterCementRatioNewGroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents Label39 As System.Windows.Forms.Label
		Friend WithEvents _waterCementRatioNewCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _waterCementRatioNewCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _blockMainNewPanel As System.Windows.Forms.Panel
		Private WithEvents _popUpNewButton As System.Windows.Forms.Button
		Friend WithEvents _concreteFillupMethodGroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents _multiSelectableLabel5 As System.Windows.Forms.Label
		Friend WithEvents _concreteFillupMethodCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _concreteFillupMethodCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents Label51 As System.Windows.Forms.Label
		Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
		Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
		Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
		Friend WithEvents Label46 As System.Windows.Forms.Label
		Friend WithEvents _waterUnitCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _waterUnitCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents Label48 As System.Windows.Forms.Label
		Friend WithEvents _slumpGroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents _multiSelectableLabel4 As System.Windows.Forms.Label
		Friend WithEvents Label49 As System.Windows.Forms.Label
		Friend WithEvents _slumpCheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _slumpCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _slumpCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _airCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _designCoveringWidthCheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _airCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents Label9 As System.Windows.Forms.Label
		Friend WithEvents _concreteGroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents _concreteCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _cementGroupBox As System.Windows.Forms.GroupBox
		Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
		Friend WithEvents _cementCheckBox5 As System.Windows.Forms.CheckBox
		Friend WithEvents _cementCheckBox4 As System.Windows.Forms.CheckBox
		Friend WithEvents _cementCheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _cementCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _cementCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _minCoveringWidthCheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents Label40 As System.Windows.Forms.Label
		Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
		Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
		Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
		Friend WithEvents _waterCementRatioGroupBox As System.Windows.Forms.GroupBox
		Private WithEvents _popUpButton As System.Windows.Forms.Button
		Friend WithEvents Label3 As System.Windows.Forms.Label
		Friend WithEvents _waterCementRatioCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _waterCementRatioCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
		Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
		Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
		Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
		Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
		Friend WithEvents Label6 As System.Windows.Forms.Label
		Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
		Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
		Friend WithEvents _otherCheckBox As System.Windows.Forms.CheckBox
		Friend WithEvents _evaluationCredentialMethodCheckBox3 As System.Windows.Forms.CheckBox
		Friend WithEvents _evaluationCredentialNumberLabel As System.Windows.Forms.Label
		Friend WithEvents _evaluationCredentialNumberTextBox As System.Windows.Forms.TextBox
		Friend WithEvents _evaluationCredentialMethodCheckBox2 As System.Windows.Forms.CheckBox
		Friend WithEvents _evaluationCredentialMethodCheckBox1 As System.Windows.Forms.CheckBox
	End Class
End Namespace
