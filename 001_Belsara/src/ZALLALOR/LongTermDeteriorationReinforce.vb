' Edits the rebar-related entries of the long-term deterioration data on one tab page, inside the
' tabbed LongTermDeterioration form. RefreshPage reads the document's application timing and
' building-deterioration flag into _isNewFormat and _isEvaluation, and SetData fills the controls
' from the document. RefleshVisibleState and RefreshEnableState then lay out and enable the
' controls from those flags and the credential check box. StorePage writes the controls back,
' removing keys that are unchecked, empty or belong to the other format. Before a container menu
' action runs, OnContainerBeforeMenuButtonClick can cancel it when a chosen method has no number.
Imports Belsara.AST.ASTCommon

Namespace ZALLALOR
	''' <summary>³¤ó¥¯ïÁÉ¼ðE¤”µ¤EE¤E„E››</summary>
	Partial Public Class LongTermDeteriorationReinforce
		Inherits LongTermWorkPageFormBase

		''' <summary>
		''' True when the document's TimingOfApplication is _4th or later. It is set in RefreshPage
		''' and selects which control block and which document keys are used.
		''' </summary>
		Private _isNewFormat As Boolean
		''' <summary>
		''' Set only when _isNewFormat is True and the building-deterioration 鉄筋_認定書等_活用 flag is
		''' set. It gates whether the evaluation credential controls are loaded, stored and enabled.
		''' </summary>
		Private _isEvaluation As Boolean

		''' <summary>Å¬ß‘ö°¤¹æܠ³¤¤æ¾¤EÈ¤óý½›²</summary>
		''' <value>Åö½›²¤Ï¥E¤E¥¤E¥¹¤·¤æ‘“’Ä¤ó¤É±—Àð·ÀêƒŒà</value>
		Private WithEvents _mainDeteriorationForm As LongTermDeterioration = Nothing
		''' <summary>@³¤¤æ¾¤Ä±Ù’Èô±—</summary>
		''' <value>±Ù’Èô±—Ï¥6³¤¤æ¾¤EÈ¤óý½›²–Ó%Î‹½›²±íE£°û’Ã¤Eë¤E</value>
		''' <remarks>³¤ó¥¯ïÁÉ¼ðE¤”µ¤EÈý½›²%ä ’*˜EËD'¤Ï¥h_mainDeteriorationForm¤Î@³¤¤æ¾¤EÈý½›²¤Ë–ô’Ë‹³¤ó±ü’ˆŒà%À¤óÓŸúE¤E</remarks>
		Private WithEvents _evaluationCredentialCheckGroupManager As CheckGroupManager = Nothing
		''' <summary>*°þÇ(¤Ä±Ù’Èô±—</summary>
		''' <value>±Ù’Èô±—Ï¥7*°þÇ(°þÇ¤æ¾¤EÈ¤óý½›²</value>
		''' <remarks>³¤ó¥¯ïÁÉ¼ðE¤”µ¤EÈý½›²%ä ’*˜EËD'¤Ï¥h_credentialCheckGroupManager¤Î@³¤¤æ¾¤EÈý½›²¤Ë–ô’Ë‹³¤ó±ü’ˆŒà%À¤óÓŸúE¤E</remarks>
		Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
		''' <summary>ËÀª&‘お񈯓񹠠ö³¤EªÀ¿Š‰¤¤È³¤Ö¾ö½›²Ú‹ø—</summary>
		''' <value>³¤Ö¾ö½›²Ú‹ø—Ï¥éE¥¯ïÁ†É±ÊÀ¿»‹É¤¥h±`³¤üÃ•‰¤“ø¤Ä¤Ó’ˆÜü—ÐE¹</value>
		''' <remarks>°þÇÀ¿Š‰–Ã—æŠ 3¤¤·¤ó½›²¤¹¤‰üÎΊ EâÆ±ÙâÆ±¤ÐÏ¡ó—¤±¤¿ú’˜‘£¤E</remarks>
		Private WithEvents _coveringWindow As Belsara.DialogObjects.LongTermCoveringDepthDialog = Nothing

		''' <summary>%ƒ§—EÈô±—°Éó EƬŠ’ )</summary>
		Public Sub New()
			' This constructor leaves _mainDeteriorationForm, root and container unset, so the
			' tab, validation and description handlers that use them need the other constructor.
			MyBase.New()

			'±ù¤Eß‘ö°¤óÉó??¤ÇÏxí›EéE¥¯ØÚàÀ¤¬ÒðÐ¤EE¤E¹Ëxí•ô’¶Ä°—×±”
			Me.InitializeComponent()

		End Sub

		''' <summary>%ƒ§—EÈô±—°Éó—» ¥»ØEÈËÉ°EƬŠ’ )</summary>
		Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As LongTermDeterioration)
			MyBase.New(root, containerKeyValue)

			'±ù¤Eß‘ö°¤óÉó??¤ÇÏxí›EéE¥¯ØÚàÀ¤¬ÒðÐ¤EE¤E¹Ëxí•ô’¶Ä°—×±”
			Me.InitializeComponent()

			'±ù¤Eß‘ö°¤óÉó??¤ÇÏxí›EéE¥¯ØÚàÀ¤¬ÒðÐ¤EE¤E¹³Ö¾þ°—×±”
			Me._mainDeteriorationForm = deteriorationForm
			' The key must be assigned before InitializeLongTermForm, because that call is given
			' the Note looked up with this key.
			Me._displayItemKey = WorkPageKeys.長期_構造躯体等劣化
			Me.InitializeLongTermForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)
			Me.InitializeControlDesignSettings(Me)
			Me.InitializeControlColorSettings()
			' Hidden at construction. RefleshVisibleState shows it again only for the old format.
			Me._displayItemHeaderLabel2.Visible = False
			Me.InitializeTabIndex(Me._workAreaPanel)
			' The menu-button hook lets OnContainerBeforeMenuButtonClick veto the container's menu
			' action through its ByRef cancel flag.
			AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

			' The description panel and its controls carry group and item keys in Tag. This panel
			' is the one passed to LoadDescription, SaveDescription, ConnectDescription and
			' ReleaseDescription.
			Me._descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
			Me._descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.仕様書
			Me._descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.構造図
			Me._descriptionTextBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他
			Me._descriptionTextBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他2

			' Groups the three evaluation method check boxes so that their CheckedItem and a
			' single CheckedChanged event drive validation and the visibility refresh.
			Me._evaluationCredentialCheckGroupManager = New CheckGroupManager()
			Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox1)
			Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox2)
			Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox3)

			' Same grouping for the two credential method check boxes, used by the validation in
			' OnContainerBeforeMenuButtonClick.
			Me._credentialCheckGroupManager = New CheckGroupManager()
			Me._credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
			Me._credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)

		End Sub


		''' <summary>Ï÷ ¤¹ðE¤–Ê¹±›EÓó</summary>
		''' <value>„ϥØEèEÈó²ðÐ¤EE˜EËD'¤Ï¥h_workAreaPanel¤¬&ˆ‹¤‰EÉô±—</value>
		Public ReadOnly Property WorkAreaPanel() As Panel
			Get
				' Exposes the scrolling panel that holds all of this page's input controls.
				Return Me._workAreaPanel
			End Get
		End Property

		''' <summary>
		''' Holds the covering-depth dialog, which is Nothing until a pop-up button creates it and
		''' again after the dialog raises FormClose.
		''' </summary>
		Public Property CoveringWindow() As Belsara.DialogObjects.LongTermCoveringDepthDialog
			Get
				Return _coveringWindow
			End Get
			Set(ByVal value As Belsara.DialogObjects.LongTermCoveringDepthDialog)
				_coveringWindow = value
			End Set
		End Property


		''' <summary>%ƒ§—»Ñò·¿Ÿƒ¥Ü¥å ó¥´ó²¥E°°þÇ¼カ>± ³˛ E*ó±¤Ë¤̈ã¤³#—</summary>
		''' <param name="cancel">±ý’”±—ø¤Ä²Ú‹</param>
		Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
			' Stays Nothing unless a required number box is empty, and in that case names the box
			' to focus.
			Dim focusControl As Control = Nothing

			Dim evaluationCredentialNumberIsEmpty As Boolean
			' The evaluation number is required only in the new format and only when the
			' evaluation group reports a checked item. For example, method 2 checked with an empty
			' text box makes this True.
			If Me._isNewFormat AndAlso _
			   Me._evaluationCredentialCheckGroupManager.CheckedItem IsNot Nothing Then
				evaluationCredentialNumberIsEmpty = Me._evaluationCredentialNumberTextBox.Text.Length = 0
			Else
				evaluationCredentialNumberIsEmpty = False
			End If

			' The evaluation check runs first, so when both numbers are missing only the
			' evaluation box gets focus and one message is shown.
			If evaluationCredentialNumberIsEmpty Then
				focusControl = Me._evaluationCredentialNumberTextBox

			ElseIf Me._credentialCheckBox.Checked And _
					Me._credentialCheckGroupManager.CheckedItem IsNot Nothing And _
					Me._credentialNumberTextBox.Text.Length = 0 Then
				focusControl = Me._credentialNumberTextBox
			End If

			' A non-Nothing focus target means the menu action must be blocked and the user sent
			' to the empty box.
			If focusControl IsNot Nothing Then

				' Focus alone cannot reach a control on a tab that is not shown, so the tab whose
				' Tag is this page is selected first.
				If Me._mainDeteriorationForm.MainTab.SelectedTab.Tag IsNot Me Then
					For Each tabPage As TabPage In Me._mainDeteriorationForm.MainTab.TabPages
						If tabPage.Tag Is Me Then
							Me._mainDeteriorationForm.MainTab.SelectedTab = tabPage
							Exit For
						End If
					Next
				End If

				' Setting cancel before the message stops the container from carrying on with the
				' menu action after this handler returns.
				cancel = True
				focusControl.Focus()
				MessageBox.Show("番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End If
		End Sub


		''' <summary>ï÷ ¤¹ðE¤£ó—±ÛðÌ߉©ó°ó EƬŠ’ )</summary>
		Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
			' The panel takes focus on mouse entry, but not while either number box is being typed
			' into, so input focus is not pulled away mid-entry.
			If (Not _evaluationCredentialNumberTextBox.Focused) AndAlso (Not _credentialNumberTextBox.Focused) Then
				Me._workAreaPanel.Focus()
			End If
		End Sub


		''' <summary>@³¤¤æ¾¤EÈô±—º÷É±ÎàÓÆ±¤È ìE¥¬ EƬŠ’ )</summary>
		Private Sub _mainDeteriorationForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
			' The shared description area is attached only when this page's own tab is clicked,
			' and only in the new format, which is the one that uses the description panel.
			If selectedDetailForm Is Me AndAlso Me._isNewFormat Then
				Me.ConnectDescription(Me._descriptionPanel)
			End If
		End Sub


		''' <summary>Ï÷ ¤¹ðE¤—¹‹'Ó¤âª ì¥¬—EEó—=§ EƬŠ’ </summary>
		Private Sub LongTermWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
			' Resolves the long-term container of the active document and casts it to
			' LongTermContainer. This fails if that container form is of another type.
			Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
			AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
		End Sub


		''' <summary>°þÇ¼カ¤èEÈÉ•Ìý±›EÓó¤ «¹ðE¤£ó—±ÛðÌ߉©ó°ó EƬŠ’ )</summary>
		Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
			Handles _credentialCheckBox.CheckedChanged, _
			_credentialCheckGroupManager.CheckedChanged, _
			_evaluationCredentialCheckGroupManager.CheckedChanged

			' Both the credential check box and the two check-group managers route here. Any
			' change re-lays out the blocks and re-applies enabled states.
			RefleshVisibleState()
			RefreshEnableState()
		End Sub


		''' <summary>Ë‹ÉÔ»W ó—±ÛðÌ߉©ó°ó EƬŠ’¤Ã—Îà EËÉÔ»W ó—±ÛðÌ߉…ó¤Ï¥L¤– E¹¤é»Ñ»}ÓŸúE›Ë EƬŠ’ )</summary>
		Private Sub _popUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _popUpButton.Click, _popUpNewButton.Click
			' The dialog is created lazily on the first click of either pop-up button and reused
			' while it stays open.
			If Me._coveringWindow Is Nothing Then
				Me._coveringWindow = New Belsara.DialogObjects.LongTermCoveringDepthDialog(Me._root)
			End If

			' Passing the parent as owner keeps the non-modal dialog tied to the hosting window.
			Me._coveringWindow.Show(Me.Parent)
		End Sub

		''' <summary>ËÉÔ»W ó—±ÛðÌ߉©ó°ó EƬŠ’ )</summary>
		Private Sub _coveringWindow_FormClose() Handles _coveringWindow.FormClose
			' Disposing and clearing the field on close means the next button click builds a fresh
			' dialog instead of showing a disposed one.
			Me._coveringWindow.Dispose()
			Me._coveringWindow = Nothing
		End Sub


		''' <summary>¥³¥ó¥È¼橼ïø¼®ý½›²</summary>
		Private Sub InitializeControlColorSettings()

			' All-item header labels and the seven deterioration header labels are passed as
			' separate groups, so the base color setup can style them differently.
			Dim allHeaderLabels As Control() = {Me._displayItemHeaderLabel1, _
				Me._displayItemHeaderLabel2}
			Dim deteriorationHeaderLabels As Control() = {Me._headerLabel1, Me._headerLabel2, _
				Me._headerLabel3, Me._headerLabel4, Me._headerLabel5, _
				Me._headerLabel6, Me._headerLabel7}

			Me.InitializeLongTermColorSettings(allHeaderLabels, deteriorationHeaderLabels)
		End Sub


		''' <summary>ý½›²óÇ)µ×¤</summary>
		Private Sub SetData()
			' Controls are reset first, so every branch below starts from cleared values and only
			' sets what the document holds.
			Me.ResetControlValues(Me)
			Dim buildingDocument As Belsara.DocumentObjects.DocumentBuildingDeterioration

			' Evaluation values come from BuildingDeterioration, not LongTermDeterioration, and
			' are read only when both flags are set. Otherwise the evaluation controls are forced
			' to unchecked and empty.
			If Me._isNewFormat AndAlso Me._isEvaluation Then
				buildingDocument = _document.BuildingDeterioration
				Me._evaluationCredentialMethodCheckBox1.Checked = buildingDocument.GetBoolValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定)
				Me._evaluationCredentialMethodCheckBox2.Checked = buildingDocument.GetBoolValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証)
				Me._evaluationCredentialMethodCheckBox3.Checked = buildingDocument.GetBoolValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認)
				Me._evaluationCredentialNumberTextBox.Text = buildingDocument.GetValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
				buildingDocument = Nothing

			Else
				' Clearing these also leaves the evaluation group with no checked item, so the
				' evaluation number is not demanded when this page is not in evaluation use.
				Me._evaluationCredentialMethodCheckBox1.Checked = False
				Me._evaluationCredentialMethodCheckBox2.Checked = False
				Me._evaluationCredentialMethodCheckBox3.Checked = False
				Me._evaluationCredentialNumberTextBox.Text = ""
			End If


			' The credential method flags and number are loaded only when the 鉄筋_認定書等_活用 flag is
			' set. Otherwise all four credential controls are cleared, even if stale keys remain.
			Dim document As Belsara.DocumentObjects.DocumentLongTermDeterioration = _document.LongTermDeterioration
			If document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用) Then
				Me._credentialCheckBox.Checked = True
				Me._credentialMethodCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書)
				Me._credentialMethodCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_同等性証明)
				Me._credentialNumberTextBox.Text = document.GetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)

			Else
				Me._credentialCheckBox.Checked = False
				Me._credentialMethodCheckBox1.Checked = False
				Me._credentialMethodCheckBox2.Checked = False
				Me._credentialNumberTextBox.Text = ""

			End If

			' The old format keeps two water-cement ratio flags and one 'other' flag. The new
			' format instead loads the concrete, cement, ratio, covering, slump, water, air and
			' fill-up flags.
			If Not Me._isNewFormat Then
				Me._waterCementRatioCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下)
				Me._waterCementRatioCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_50以下)

				Me._otherCheckBox.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書)
			Else
				Me._concreteCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)

				Me._cementCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
				Me._cementCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
				Me._cementCheckBox3.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
				Me._cementCheckBox4.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
				Me._cementCheckBox5.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)

				Me._waterCementRatioNewCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_45以下)
				Me._waterCementRatioNewCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_50以下)
				Me._minCoveringWidthCheckBox.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
				Me._designCoveringWidthCheckBox.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
				Me._slumpCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
				Me._slumpCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
				Me._slumpCheckBox3.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)

				Me._waterUnitCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
				Me._waterUnitCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)

				Me._airCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
				Me._airCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)

				Me._concreteFillupMethodCheckBox1.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
				Me._concreteFillupMethodCheckBox2.Checked = document.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
			End If

			document = Nothing

			' Description text exists only in the new format, so it is loaded from the same
			' LongTermDeterioration document only then.
			If Me._isNewFormat Then
				Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
			End If
		End Sub


		''' <summary>%‹'ERÈ¤åë»ñó¤&ˆ‹¤‰EÉó—±ÛðÌ߉©ó°ó EƬŠ’ )</summary>
		''' <param name="container">¼橼ï÷ ¤ó%‹'ERÈÀ¤É—±¤E~¤E’¤¹—±ÛðÌ߉</param>
		Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
			' Reparenting happens once, when the panel is not already inside the container form's
			' DescriptionContainer and the page is in the new format.
			If Not Object.ReferenceEquals(container.Parent, Me._mainDeteriorationForm.ContainerForm.DescriptionContainer) AndAlso Me._isNewFormat Then
				container.Parent = Me._mainDeteriorationForm.ContainerForm.DescriptionContainer
				Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
				' The description container is placed at the bottom of Panel1 of the split
				' container. For example, a client height of 600 and a panel height of 120 put its
				' top at 480.
				Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = New Point( _
				Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, _
				Me._mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)
				container.Dock = DockStyle.Fill
				container.Visible = True
			End If
		End Sub


		''' <summary>¥A¥Ã ¼‘Ö‹ þ±ØÍâ»æ EƬŠ’ )</summary>
		Public Overrides Sub WorkPageClosing()
			' The base closing logic runs before the description panel is released from the shared
			' container and its text saved.
			MyBase.WorkPageClosing()

			' The description is released and saved only in the new format, matching where
			' ConnectDescription attached it.
			If Me._isNewFormat Then
				Me.ReleaseDescription(Me._descriptionPanel)
				Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
			End If
		End Sub


		''' <summary>ï÷ト°þÇÍÌ߉Ô¤Ï–ÓËü¹¨Ò•¾¤Θ¤¤ó¥éE¥¯ïÀð‹EÓó EƬŠ’ )</summary>
		Public Overrides Sub StorePage()
			' Each flag is stored as the string "True" when checked and its key is removed when
			' unchecked, so SetData's GetBoolValue sees absence as unchecked.
			MyBase.StorePage()
			Dim buildingDocument As Belsara.DocumentObjects.DocumentBuildingDeterioration
			' Evaluation values go to BuildingDeterioration only when both flags hold. Otherwise
			' nothing there is written or removed here.
			If Me._isNewFormat AndAlso Me._isEvaluation Then
				buildingDocument = _document.BuildingDeterioration
				If Me._evaluationCredentialMethodCheckBox1.Checked Then
					buildingDocument.SetValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定, "True")
				Else
					buildingDocument.RemoveValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定)
				End If

				If Me._evaluationCredentialMethodCheckBox2.Checked Then
					buildingDocument.SetValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証, "True")
				Else
					buildingDocument.RemoveValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証)
				End If

				If Me._evaluationCredentialMethodCheckBox3.Checked Then
					buildingDocument.SetValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認, "True")
				Else
					buildingDocument.RemoveValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認)
				End If

				' An empty number removes the key instead of storing an empty string.
				If Me._evaluationCredentialNumberTextBox.Text.Length > 0 Then
					buildingDocument.SetValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号, Me._evaluationCredentialNumberTextBox.Text)
				Else
					buildingDocument.RemoveValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
				End If
				buildingDocument = Nothing
			End If

			' The credential flag, both method flags and the number are written only while the
			' credential check box is checked.
			Dim document As Belsara.DocumentObjects.DocumentLongTermDeterioration = Me._document.LongTermDeterioration
			If Me._credentialCheckBox.Checked Then
				document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用, "True")

				If Me._credentialMethodCheckBox1.Checked Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書, "True")
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書)
				End If

				If Me._credentialMethodCheckBox2.Checked Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_同等性証明, "True")
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_同等性証明)
				End If

				If Me._credentialNumberTextBox.Text.Length > 0 Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号, Me._credentialNumberTextBox.Text)
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)
				End If

			Else
				' When the credential check box is clear, the credential keys from 鉄筋_認定書等_活用 to
				' 鉄筋_認定書等_番号 are removed together in one range call.
				document.RemoveRange(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用, Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)
			End If


			' 昔の
			If Not Me._isNewFormat Then

				' Old format: the old flags are written individually, then every new-format key
				' from 鉄筋_コンクリート種類_普通コンクリート to the fill-up 'other' key is removed, so no
				' new-format data survives.
				If Me._waterCementRatioCheckBox1.Checked Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下, "True")
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下)
				End If

				If Me._waterCementRatioCheckBox2.Checked Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_50以下, "True")
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_50以下)
				End If

				If Me._otherCheckBox.Checked Then
					document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書, "True")
				Else
					document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書)
				End If

				document.RemoveRange(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)

			Else
				' 昔の項目を消す（　T87～V97）
				document.RemoveRange(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下, Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書)
				'新しい項目
				If Me._credentialCheckBox.Checked Then
					' With the credential check box checked, the new block is hidden by
					' RefleshVisibleState, and its keys are cleared to match what the user sees.
					document.RemoveRange(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
				Else
					' With the credential check box clear, each visible new-format check box is
					' saved one by one, in the same key order SetData reads them.
					If Me._concreteCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
					End If

					If Me._cementCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
					End If

					If Me._cementCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
					End If

					If Me._cementCheckBox3.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
					End If

					If Me._cementCheckBox4.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_高炉セメント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
					End If

					If Me._cementCheckBox5.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
					End If

					If Me._waterCementRatioNewCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_45以下, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_45以下)
					End If

					If Me._waterCementRatioNewCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_50以下, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_50以下)
					End If

					If Me._minCoveringWidthCheckBox.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
					End If

					If Me._designCoveringWidthCheckBox.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
					End If

					If Me._slumpCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
					End If

					If Me._slumpCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
					End If

					If Me._slumpCheckBox3.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
					End If

					If Me._waterUnitCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
					End If

					If Me._waterUnitCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
					End If

					If Me._airCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
					End If

					If Me._airCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
					End If

					If Me._concreteFillupMethodCheckBox1.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
					End If

					If Me._concreteFillupMethodCheckBox2.Checked Then
						document.SetValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他, "True")
					Else
						document.RemoveValue(Belsara.DocumentObjects.DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
					End If
				End If
			End If

			document = Nothing

			' Description text is saved again after the field values, in the new format only.
			If Me._isNewFormat Then
				Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
			End If
		End Sub


		''' <summary>%ÊïûâÆ±Ë²“ñÜðÌ߉¤­—ô±—°Éó EƬŠ’ )</summary>
		Public Overrides Sub ResetPage()
			' The base reset runs first, then the scroll goes back to the top. Only enabled states
			' are refreshed here; visibility is left as it was.
			MyBase.ResetPage()

			'ô±ÙöíìÀ¿š¤¹óúE‚
			_workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

			'„°þÇ¤¹–Ê¼ð¤Ó‰Ì߉¤È³¤Ö¾åó—¤b–᯶࠹ë¤E
			Me.RefreshEnableState()
		End Sub


		''' <summary>%ä¿“?½›²–á¹?ÎàÓ¼橼ØÚàÀ¤È¹ðE¤¹…三—EÌ߉©ó°ó EƬŠ’ )</summary>
		Public Overrides Sub RefreshPage()
			MyBase.RefreshPage()

			' The format flag must be set before SetData, since SetData branches on it and on
			' _isEvaluation to choose which controls and keys it reads.
			Me._isNewFormat = Me._document.Properties.TimingOfApplication >= Belsara.DocumentObjects.TimingOfApplicationKeys._4th
			If Me._isNewFormat Then
				' Evaluation use is read from the building-deterioration document, so enabling on
				' this page depends on data owned by another section.
				Me._isEvaluation = _document.BuildingDeterioration.GetBoolValue(Belsara.DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用)
			Else
				Me._isEvaluation = False
			End If

			' Setting Checked inside SetData can raise the CheckedChanged handlers, which call
			' RefleshVisibleState and RefreshEnableState with the flags already updated above.
			Me.SetData()

			'¹ðE¤–÷ ¤¹ô±ÙöíìÀ¿š¤¹óúE‚
			Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

			' The layout and enabled state are applied after loading and scrolling, so they
			' reflect the final check box values.
			Me.RefleshVisibleState()

			'„°þÇ¤¹–Ê¼ð¤Ó‰Ì߉¤È³¤Ö¾åó—¤b–᯶࠹ë¤E
			Me.RefreshEnableState()
		End Sub


		''' <summary>_workAreaPanel¤óÉó—±ÛðÌ߉½ïó‰—½›²°°þÇ¸À‹AÚ‹</summary>
		Private Sub RefleshVisibleState()

			' Layout is suspended so the many Visible and Top changes below are applied in a
			' single pass at ResumeLayout.
			Me._workAreaPanel.SuspendLayout()

			' The evaluation controls exist on screen only in the new format. In the old format
			' the credential controls move up into their place.
			Me._evaluationCredentialMethodCheckBox1.Visible = Me._isNewFormat
			Me._evaluationCredentialMethodCheckBox2.Visible = Me._isNewFormat
			Me._evaluationCredentialMethodCheckBox3.Visible = Me._isNewFormat
			Me._evaluationCredentialNumberLabel.Visible = Me._isNewFormat
			Me._evaluationCredentialNumberTextBox.Visible = Me._isNewFormat

			Dim diff As Integer

			' The credential row shifts 48 pixels below the evaluation row in the new format, and
			' 0 in the old format. For example, an evaluation top of 10 gives a credential top of
			' 58 or 10.
			diff = CType(IIf(Me._isNewFormat, 48, 0), Integer)
			Me._credentialMethodCheckBox1.Top = Me._evaluationCredentialMethodCheckBox1.Top + diff
			Me._credentialMethodCheckBox2.Top = Me._evaluationCredentialMethodCheckBox1.Top + diff
			Me._credentialNumberLabel.Top = Me._evaluationCredentialNumberLabel.Top + diff
			Me._credentialNumberTextBox.Top = Me._evaluationCredentialNumberTextBox.Top + diff

			' Header label 2 is shown only in the old format.
			Me._displayItemHeaderLabel2.Visible = Not Me._isNewFormat

			' The block panel that follows is stacked just below the credential number box plus
			' its own top margin, so it tracks the shift above.
			Dim prevBorder As Integer = Me._credentialNumberTextBox.Bottom

			' Exactly one block panel is visible: the old one in the old format, and the new one
			' in the new format but only while the credential check box is clear.
			If Not Me._isNewFormat Then
				Me._blockMainPanel.Visible = True
				Me._blockMainPanel.Top = prevBorder + Me._blockMainPanel.Margin.Top
				'ðͱ’È淖
				Me._blockMainNewPanel.Visible = False

			Else
				'ðͱ’È淖
				Me._blockMainNewPanel.Visible = Not Me._credentialCheckBox.Checked
				Me._blockMainNewPanel.Top = prevBorder + Me._blockMainNewPanel.Margin.Top
				'ˆܱ’È淖
				Me._blockMainPanel.Visible = False
				' The new block's height runs to the bottom of the fill-up method group box plus
				' the bottom margin, so it fits its last group.
				Me._blockMainNewPanel.Height = Me._concreteFillupMethodGroupBox.Bottom + Me._blockMainNewPanel.Margin.Bottom
			End If

			' Passing True performs the pending layout at once.
			Me._workAreaPanel.ResumeLayout(True)


		End Sub


		''' <summary>_workAreaPanel¤óÉó—±ÛðÌ߉½ïó‰—½›²%Îô±ÙØµ±¼橄᯶࠹ý÷ ¤¹°þÇ¸À‹AÚ‹</summary>
		Private Sub RefreshEnableState()

			' Evaluation controls are enabled only in evaluation use. In the old format they are
			' hidden, so their enabled state is left untouched.
			If Me._isNewFormat Then
				Me._evaluationCredentialMethodCheckBox1.Enabled = Me._isEvaluation
				Me._evaluationCredentialMethodCheckBox2.Enabled = Me._isEvaluation
				Me._evaluationCredentialMethodCheckBox3.Enabled = Me._isEvaluation
				Me._evaluationCredentialNumberLabel.Enabled = Me._isEvaluation
				Me._evaluationCredentialNumberTextBox.Enabled = Me._isEvaluation
			End If

			'ðͱ¤èEÈÉ•Ìý±¤È?±¤¹°þÇ¸À‹AÚ‹
			Dim enabled As Boolean = Me._credentialCheckBox.Checked
			' The credential method boxes, label and number box are enabled only while the
			' credential check box is checked, matching what StorePage saves.
			Me._credentialMethodCheckBox1.Enabled = enabled
			Me._credentialMethodCheckBox2.Enabled = enabled
			Me._credentialNumberLabel.Enabled = enabled
			Me._credentialNumberTextBox.Enabled = enabled
		End Sub

	End Class

End Namespace
