' Provides the work page where a dwelling unit's heavy-floor impact sound design is entered,
' checked and registered as a group of rooms. A plan type chosen in the type combo box and one of
' four standard check boxes decide which sub-form class fills the upper and lower floor max/min
' tabs. RefreshTabPages builds or swaps those four sub-forms whenever the type, the standard or a
' not-applicable box changes. RefreshPage loads document values through SetData, and StorePage
' writes them back into the DestGroup of the DocumentUnitSoundHeavyFloor. RegistButtonClickEvent
' validates the input, runs a GroupConfirmDialog, moves the chosen rooms into one group and then
' calls StorePage.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
''' <summary>
''' Uses fields inherited from UnitWorkPageFormBase (_root, _document, _activeUnitDocument,
''' _inputControls, CancelStorePage) and the designer's controls. The four sub-form fields declared
''' further down are the only page state this class owns besides _isWooden.
''' </summary>
Public Class UnitSoundHeavyFloor
    Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Runs only the designer's InitializeComponent and binds no document, so the other members
    ''' cannot rely on _activeUnitDocument when the page is built this way.
    ''' </summary>
    Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The base constructor runs first so _root is set before InitializeComponent, and the document
    ''' binding and keys are in place before any control event can call into SetData or
    ''' RefreshTabPages.
    ''' </summary>
    Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, Optional ByVal titleText As String = "")
        MyBase.New(root, containerKeyValue)
		' この呼び出しはデザイナで必要です。
		InitializeComponent()

		' StorePage, SetData and _allowChangePlanTypeCheckBox_CheckedChanged cast
		' _activeUnitDocument to DocumentUnitSoundHeavyFloor, which depends on this assignment.
		Me.ActiveUnitDocument = _root.ActiveDocument.UnitSoundHeavyFloor
		_displayItemKey = WorkPageKeys.住戸_音_重量床
		' Must follow the _displayItemKey assignment because the key picks the note text out of
		' FixedDatas.DisplayItemTypes.
		InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, _workAreaPanel)
		_groupTitleLabel.Text = "設計内容："
		_groupTitleLabel.Left -= 3
		_workAreaPanel.Dock = DockStyle.Fill

		InitializeControlDesignSettings(Me)
		' Moves the label left by its own width so it sits just outside the visible area; a label
		' 40 pixels wide ends up at x = -40 and keeps its Top.
		_dummyLabel.Location = New System.Drawing.Point(-_dummyLabel.Width, _dummyLabel.Top)

        ' The manager's CheckedItem reports which standard box is chosen, and its CheckedChanged
        ' event drives RefreshTabPages, so the four standard boxes must be added here before any
        ' load checks one of them.
        _standardCheckGroupManager = New CheckGroupManager
        _standardCheckGroupManager.AddItem(Me._standardCheckBox1)
        _standardCheckGroupManager.AddItem(Me._standardCheckBox2)
        _standardCheckGroupManager.AddItem(Me._standardCheckBox3)
        _standardCheckGroupManager.AddItem(Me._standardCheckBox4)

		' LoadDescription, SaveDescription and ConnectDescription receive _descriptionPanel; these
		' tags are the keys tying the panel and each check box or text box to a description group
		' or item.
		_descriptionPanel.Tag = DescriptionGroupKeys.グループ1
		_descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
		_descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
		_descriptionCheckBox3.Tag = DescriptionItemKeys.構造図
		_descriptionCheckBox4.Tag = DescriptionItemKeys.計算書
		_descriptionTextBox1.Tag = DescriptionItemKeys.その他
		_descriptionTextBox2.Tag = DescriptionItemKeys.その他2
		_descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' Adds the type combo box to the input control list at most once, even if the base
        ' constructor already registered it.
        If Not _inputControls.Contains(_typeComboBox) Then
            _inputControls.Add(_typeComboBox)
        End If

		root.SetHelpTopic(Me, HelpTopicIDs.重量床)
    End Sub
    ''' <summary>
    ''' Draws each group combo entry by hand: a 50-pixel box in the group's colour with its position
    ''' number, then, in the drop-down list only, the summary stored under key 1 and, while the list
    ''' is open, the group's Summary on the right half.
    ''' </summary>
    Protected Overrides Sub GroupComboBox_DrawItem(ByVal sender As Object, _
                                                    ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' WinForms raises DrawItem with index -1 when no item is there to draw; returning here
        ' keeps Items(e.Index) from being read out of range.
        If e.Index < 0 Then
            Exit Sub
        End If


        Dim targetGroup As Group = CType(Me._groupComboBox.Items(e.Index), Group)

        Dim groupNumberRectangleWidth As Integer = 50
        Dim groupNumberColor As Color = SystemColors.Window
        Dim groupNumber As Integer = targetGroup.ArrangedGroupNumber
        ' ArrangedGroupNumber is used as a 1-based index into the colour list. With 5 colours,
        ' group 3 gets colour 3, while 0 or 7 keep the window colour.
        If groupNumber > 0 And groupNumber <= _document.Root.AppConfig.GroupColorInformations.Count Then
            groupNumberColor = _document.Root.AppConfig.GroupColorInformations(groupNumber).DisplayColor
        End If

        Dim frameRectangle As Rectangle = e.Bounds


        ' Width 49 keeps the rectangle's border inside the 50-pixel number column, and the height
        ' shrinks by 3 while Y moves down by 1, leaving a small margin above and below.
        frameRectangle.Width = groupNumberRectangleWidth - 1
        frameRectangle.Height -= 3
        frameRectangle.Y += 1

        e.DrawBackground()

        Using b As New SolidBrush(groupNumberColor)
            e.Graphics.FillRectangle(b, frameRectangle)
            e.Graphics.DrawRectangle(Pens.Black, frameRectangle)

            ' The number shown is the group's list position plus one, while the fill colour comes
            ' from ArrangedGroupNumber, so the two can differ.
            Dim groupNumberText As String = _
                (targetGroup.IndexOf + 1).ToString()
            Dim groupNumberTextSize As SizeF = e.Graphics.MeasureString(groupNumberText, Me._groupComboBox.Font)

            ' Centres the number in the 50-pixel column; text 14 pixels wide starts (50 - 14) \ 2
            ' = 18 pixels from the left edge. IsDark picks highlight text on a dark fill so the
            ' digits stay readable.
            e.Graphics.DrawString( _
                    groupNumberText, Me._groupComboBox.Font, _
                    If(ZALLALORConstants.IsDark(groupNumberColor), _
                        SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                    e.Bounds.Left + (groupNumberRectangleWidth - groupNumberTextSize.Width) \ 2, _
                    e.Bounds.Top + (e.Bounds.Height - groupNumberTextSize.Height) \ 2 + 1)

            ' The ComboBoxEdit state marks the closed box's own edit area; only the coloured
            ' number is drawn there, and summaries appear only in the list.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                If targetGroup.DataDictionary.ContainsKey(1) Then
                    Dim summaryText As String = targetGroup.DataDictionary(1)
                    e.Graphics.DrawString( _
                        summaryText, Me._groupComboBox.Font, _
                        If((CType(e.State, Integer) And CType(DrawItemState.Selected, Integer)) > 0, _
                        SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                        e.Bounds.X + groupNumberRectangleWidth + 2, _
                        e.Bounds.Top + (e.Bounds.Height - groupNumberTextSize.Height) \ 2 + 1)

                    ' While the list is open, the right part of the row is filled and overdrawn
                    ' with the group's Summary. With X = 0 and Width = 250, commentLeft is (250 -
                    ' 50) \ 2 = 100 and the rectangle spans the remaining 150 pixels.
                    If DirectCast(sender, System.Windows.Forms.ComboBox).DroppedDown Then
                        Dim commentLeft As Integer = e.Bounds.X + (e.Bounds.Width - groupNumberRectangleWidth) \ 2
                        Dim commentRectangle As New Rectangle( _
                                commentLeft, e.Bounds.Y, e.Bounds.Width - commentLeft, e.Bounds.Height)
                        ' The fill paints over any part of the key-1 summary already drawn under
                        ' this area, so the two texts don't overlap.
                        e.Graphics.FillRectangle( _
                            If((CType(e.State, Integer) And CType(DrawItemState.Selected, Integer)) > 0, _
                            SystemBrushes.Highlight, SystemBrushes.Window), commentRectangle)
                        e.Graphics.DrawString( _
                            targetGroup.Summary, Me._groupComboBox.Font, _
                            If((CType(e.State, Integer) And CType(DrawItemState.Selected, Integer)) > 0, _
                            SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                            commentLeft, e.Bounds.Top + (e.Bounds.Height - groupNumberTextSize.Height) \ 2 + 1)
                    End If
                End If
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Shows the grouping result box with the active group's number and colour only in 設計内容の変更
    ''' mode, and hides it in every other mode. In change mode with no active group, both the label
    ''' and the box's visibility are left as they were.
    ''' </summary>
    Private Sub RefreshResultGroupLabel()

        If Me.EditMode = EditModeKeys.設計内容の変更 Then
            If Not _activeUnitDocument.ActiveGroup Is Nothing Then
                Dim activeGroupNumber As Integer = Me._activeUnitDocument.ActiveGroup.ArrangedGroupNumber
                If activeGroupNumber > 0 Then
                    _groupNumberLabel.Text = activeGroupNumber.ToString()
                    ' Number 4 with 6 configured colours uses colour 4; number 9 falls back to the
                    ' window colour; number 0 or below clears the text and uses white.
                    If activeGroupNumber <= _root.AppConfig.GroupColorInformations.Count Then
                        _groupNumberLabel.BackColor = _root.AppConfig.GroupColorInformations(activeGroupNumber).DisplayColor
                    Else
                        _groupNumberLabel.BackColor = SystemColors.Window
                    End If
                Else
                    _groupNumberLabel.Text = ""
                    _groupNumberLabel.BackColor = Color.White
                End If
				' The text colour follows the chosen background so the number stays readable on
				' dark group colours.
				_groupNumberLabel.ForeColor = If(ZALLALORConstants.IsDark(_groupNumberLabel.BackColor), SystemColors.HighlightText, SystemColors.ControlText)
                _groupingResultGroupBox.Visible = True
            End If
        Else
            _groupingResultGroupBox.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the type combo box through LoadPlanTypeName, using the diagram rooms and a freshly
    ''' cleared name collection. SetData calls it first, so the items exist before a stored type
    ''' name is matched.
    ''' </summary>
    Protected Sub RefreshTypeComboBox()

		Dim planTypeNames As New Belsara.CommonDataObjects.PlanTypeNameCollection(_root.CommonData)
		planTypeNames.Clear()
        DiagramCellPropertyDialog.LoadPlanTypeName(_root.ActiveDocument.DiagramRoot.Rooms, Me._typeComboBox, _root.ActiveDocument.DiagramRoot.Rooms, planTypeNames)
    End Sub
    ''' <summary>
    ''' After the base mode changes, the page lays out two arrangements. Change mode shows the
    ''' grouping result box and locks the type combo box behind the allow-change check box. Input
    ''' mode hides the box and leaves the combo box editable.
    ''' </summary>
    Public Overrides Property EditMode() As EditModeKeys
        Get
            Return MyBase.EditMode
        End Get
        Set(ByVal value As EditModeKeys)
            MyBase.EditMode = value
            If Me.EditMode = EditModeKeys.設計内容の変更 Then
                ' In change mode the main block starts at 54 instead of 32, leaving room above it
                ' for the grouping result box.
                _blockMainPanel.Top = 54
                _groupingResultGroupBox.Location = New Point(13, 6)
                _groupingResultGroupBox.Visible = True
                _typeInputMessageLabel.Visible = False
                ' Places the type title 24 pixels plus both margins to the right of the result
                ' box, on the same row as that box.
                _planTypeTitleLabel.Location = New Point(_groupingResultGroupBox.Right + 24 + _groupingResultGroupBox.Margin.Right + _planTypeTitleLabel.Margin.Left, 27)
                _planTypeTitleLabel.Text = "対象の設計タイプ："
                ' In change mode the plan type stays fixed until _allowChangePlanTypeCheckBox is
                ' ticked; its handler enables the combo box again.
                _typeComboBox.Enabled = False
                _allowChangePlanTypeCheckBox.Visible = True
                _typeComboBox.Location = New Point(_planTypeTitleLabel.Right + _planTypeTitleLabel.Margin.Right + _typeComboBox.Margin.Left, _planTypeTitleLabel.Top - 3)
                _allowChangePlanTypeCheckBox.Location = New Point(_typeComboBox.Right + _typeComboBox.Margin.Right + _allowChangePlanTypeCheckBox.Margin.Left, _planTypeTitleLabel.Top - 1)
            Else
                _blockMainPanel.Top = 32
                _groupingResultGroupBox.Visible = False
                _typeInputMessageLabel.Visible = True
                _planTypeTitleLabel.Location = New Point(13, 12)
                _planTypeTitleLabel.Text = "設計タイプ："
                _typeComboBox.Enabled = True
                _allowChangePlanTypeCheckBox.Visible = False
                _typeComboBox.Location = New Point(_planTypeTitleLabel.Right + _planTypeTitleLabel.Margin.Right + _typeComboBox.Margin.Left, _planTypeTitleLabel.Top - 3)
                _blockMainPanel.Height -= 18
            End If
            ' Stretches the block to the bottom of the work area; with a work area 500 high and
            ' Top 54, the height becomes 446.
            _blockMainPanel.Height = _workAreaPanel.Height - _blockMainPanel.Top
            ' The layout change can affect which sub-form panels are shown, so the tabs are
            ' rebuilt after every mode change.
            RefreshTabPages()
        End Set
    End Property

    ''' <summary>
    ''' Copies the document's stored values into the controls. Checking a standard box fires the
    ''' manager's CheckedChanged, and RefreshTabPages then creates the matching sub-forms before
    ''' their LoadData calls below. Nothing is loaded when there is no document or DestGroup, but
    ''' the first tab is still selected.
    ''' </summary>
    Private Sub SetData()

        RefreshTypeComboBox()
        If ActiveUnitDocument IsNot Nothing AndAlso ActiveUnitDocument.DestGroup IsNot Nothing Then

            Dim floor As DocumentUnitSoundHeavyFloor = DirectCast(_activeUnitDocument, DocumentUnitSoundHeavyFloor)

            ' A stored type name is selected only if it is still among the combo box items;
            ' otherwise the current selection stays as it is.
            If Me._typeComboBox.Items.Contains(floor.GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)) Then
                Me._typeComboBox.SelectedItem = floor.GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)
            End If

            Dim activeStandard As Boolean = True
            ' The stored flags are tried in a fixed order and only the first true one is applied,
            ' so the same order decides the outcome if more than one flag is stored.
            If floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級) Then
                _standardCheckBox1.Checked = True
            ElseIf floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚) Then
                _standardCheckBox2.Checked = True
            ElseIf floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造) Then
                _standardCheckBox3.Checked = True
            ElseIf floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚) Then
                _standardCheckBox4.Checked = True
            Else
                activeStandard = False
            End If

            If activeStandard Then

                ' A stored not-applicable flag only ticks the box, and its CheckedChanged handler
                ' rebuilds the tabs. Otherwise each existing sub-form loads its own block,
                ' identified by the key it was built with.
                If floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし) Then
                    _upperNotApplicableCheckBox.Checked = True
                Else
                    ' Sub-forms exist only after RefreshTabPages has run with a type selected and
                    ' a standard chosen, so each one is null-checked.
                    If _upperMax IsNot Nothing Then
                        _upperMax.LoadData()
                    End If
                    If _upperMin IsNot Nothing Then
                        _upperMin.LoadData()
                    End If

                End If
                If floor.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし) Then
                    _lowerNotApplicableCheckBox.Checked = True
                Else
                    If _lowerMax IsNot Nothing Then
                        _lowerMax.LoadData()
                    End If
                    If _lowerMin IsNot Nothing Then
                        _lowerMin.LoadData()
                    End If
                End If
            End If

            LoadDescription(Me._descriptionPanel, _activeUnitDocument)
        End If

        _tabControl.SelectedTab = _tabControl.TabPages(0)

    End Sub
	''' <summary>
	''' After the base reset, clears both not-applicable boxes and each existing sub-form, returns
	''' to the first tab and refreshes the group label. SaveControlValues runs last so the values it
	''' records match the cleared page.
	''' </summary>
	Public Overrides Sub ResetPage()
		MyBase.ResetPage()

        _upperNotApplicableCheckBox.Checked = False
        _lowerNotApplicableCheckBox.Checked = False

		If _upperMax IsNot Nothing Then
			_upperMax.ResetPage()
		End If
		If Not _upperMin Is Nothing Then
			_upperMin.ResetPage()
		End If
		If _lowerMax IsNot Nothing Then
			_lowerMax.ResetPage()
		End If
		If Not _lowerMin Is Nothing Then
			_lowerMin.ResetPage()
		End If
		_tabControl.SelectedTab = _tabControl.TabPages(0)

		RefreshResultGroupLabel()
		SaveControlValues()

	End Sub
	''' <summary>
	''' Writes the controls into the DestGroup's data. When CancelStorePage is set, the page is left
	''' unchanged and not even the base store runs; without a document or DestGroup, only the base
	''' store runs.
	''' </summary>
	Public Overrides Sub StorePage()

		If Me.CancelStorePage Then
			Exit Sub
		End If

		MyBase.StorePage()

		If ActiveUnitDocument Is Nothing Then
			Exit Sub
		End If
		If ActiveUnitDocument.DestGroup Is Nothing Then
			Exit Sub
		End If

		Dim floor As DocumentUnitSoundHeavyFloor = DirectCast(_activeUnitDocument, DocumentUnitSoundHeavyFloor)

		' The DestGroup's dictionary is emptied before the values are written. The flags below are
		' only ever written as TrueString.
		floor.DestGroup.DataDictionary.Clear()

        ' Without a selected type, no type name, standard or sub-form data is written; grouping
        ' and the description are still saved below.
        If Me._typeComboBox.SelectedItem IsNot Nothing Then

			floor.SetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名, Me._typeComboBox.SelectedItem.ToString())
			Dim activeStandard As Boolean = True
            ' Uses the same precedence as SetData, so a value stored here is read back into the
            ' same check box.
            If _standardCheckBox1.Checked Then
				floor.SetValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級, Boolean.TrueString)
            ElseIf _standardCheckBox2.Checked Then
				floor.SetValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚, Boolean.TrueString)
            ElseIf _standardCheckBox3.Checked Then
				floor.SetValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造, Boolean.TrueString)
            ElseIf _standardCheckBox4.Checked Then
				floor.SetValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚, Boolean.TrueString)
            Else
				activeStandard = False
            End If

            If activeStandard Then

                ' A not-applicable side stores only its flag and skips its sub-forms' SaveData, so
                ' any values on those tabs are not written.
                If _upperNotApplicableCheckBox.Checked Then
                    floor.SetValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし, Boolean.TrueString)
                Else
                    If _upperMax IsNot Nothing Then
                        _upperMax.SaveData()
                    End If
                    If Not _upperMin Is Nothing Then
                        _upperMin.SaveData()
                    End If
                End If
                If _lowerNotApplicableCheckBox.Checked Then
                    floor.SetValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし, Boolean.TrueString)
                Else
                    If _lowerMax IsNot Nothing Then
                        _lowerMax.SaveData()
                    End If
                    If Not _lowerMin Is Nothing Then
                        _lowerMin.SaveData()
                    End If
                End If
            End If
        End If

        ' Grouping runs even when no type was selected, followed by the label refresh and the
        ' description save.
        floor.Grouping()

        RefreshResultGroupLabel()

        SaveDescription(_descriptionPanel, _activeUnitDocument)

    End Sub

    ''' <summary>
    ''' Updates construction-dependent options, then reloads the document values, the group label
    ''' and the description connection, and finally records the control values.
    ''' </summary>
    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        With _document.ApplicationBuilding
            ' The third standard box appears only when the main construction type is not 木造 but
            ' the sub construction type is.
            If .GetConstructionType(False) <> ConstructionTypeKeys.木造 And _
                .GetSubConstructionType = ConstructionTypeKeys.木造 Then
                Me._standardCheckBox3.Visible = True
            Else
                Me._standardCheckBox3.Visible = False
            End If
            ' _isWooden must be set before SetData, because checking a standard box there runs
            ' RefreshTabPages, and that method reads _isWooden when mapping the second box.
            Me._isWooden = (.GetConstructionType(False) = ConstructionTypeKeys.木造)
        End With
        SetData()

        RefreshResultGroupLabel()

        Me.ConnectDescription(Me._descriptionPanel)

        Me.SaveControlValues()
    End Sub

    ''' <summary>
    ''' The description panel is released before the description is saved.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        Me.ReleaseDescription(Me._descriptionPanel)
        Me.SaveDescription(Me._descriptionPanel, Me._activeUnitDocument)

    End Sub
    ''' <summary>
    ''' Creates the group inside a new DocumentUnitSoundHeavyFloor built on _document, so the group
    ''' is added to that new object and not to the active document's Groups.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Group

		Dim floor As New DocumentUnitSoundHeavyFloor(_document)
		Dim tempGroup As Group = floor.Groups.Add()
		Return tempGroup
	End Function
	''' <summary>
	''' Rejects the dialog's OK when any selected room has a plan type different from the combo
	''' box's. For selected type "A" and rooms typed A, B, empty and B, the message lists "B,タイプ未設定"
	''' and e.Cancel is set.
	''' </summary>
	Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

		MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

		' With no type selected the name stays empty, so only rooms whose PlanTypeName is also
		' empty pass the check.
		Dim planTypeName As String = ""
		If Me._typeComboBox.SelectedItem IsNot Nothing Then
			planTypeName = Me._typeComboBox.SelectedItem.ToString()
		End If

		Dim rooms As DiagramRoom() = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)

		Dim errorUnitNumbers As String = ""
        Dim errorTypeNames As New List(Of String)
		For Each unit As DiagramRoom In rooms
			If unit.PlanTypeName <> planTypeName Then
                Dim unitPlanTypeName As String = unit.PlanTypeName
                ' Rooms with no type are listed under the タイプ未設定 label so the message never shows
                ' an empty entry.
                If unitPlanTypeName.Length = 0 Then
                    unitPlanTypeName = "タイプ未設定"
                End If
                ' Each mismatching type name is listed only once, however many rooms carry it.
                If Not errorTypeNames.Contains(unitPlanTypeName) Then
                    errorTypeNames.Add(unitPlanTypeName)
                End If

				If errorUnitNumbers.Length > 0 Then
					errorUnitNumbers &= ","
				End If
				errorUnitNumbers &= unit.UnitNumber
			End If
		Next

        If errorTypeNames.Count > 0 Then
            Dim errorMessage As String = ""
            For Each errorTypeName As String In errorTypeNames
                If errorMessage.Length > 0 Then
                    errorMessage &= ","
                End If
                errorMessage &= errorTypeName
            Next
            MessageBox.Show("選択範囲に設計タイプ名が一致しない住戸が含まれているため登録できません。" & vbCrLf & vbCrLf & errorMessage, _
            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order: a type must be chosen, a document must exist, hidden controls on the
    ''' current tab are cleared, then each applicable sub-form's ErrorCheck runs. After that comes
    ''' the duplicate-group search, and finally the branch for the root's edit mode.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

		If Me._typeComboBox.SelectedItem Is Nothing Then
            Me._typeComboBox.Focus()
			MessageBox.Show("設計タイプを選択してください。", _
				Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If

		If _activeUnitDocument Is Nothing Then
			Exit Sub
		End If

		' Only the selected tab is cleared here; the other tabs had their hidden controls cleared
		' by the Deselecting handler when they were left.
		Me.HideCtrlValueClear(Me._tabControl.SelectedTab)

		' Sub-forms are checked upper max, upper min, lower max, lower min; the first one that
		' fails brings its tab to the front and stops registration.
		If Not Me._upperNotApplicableCheckBox.Checked Then
			If Not _upperMax Is Nothing AndAlso Not _upperMax.ErrorCheck() Then
				_tabControl.SelectedTab = _upperFloorMaxTabPage
				Exit Sub
			End If
			If Not _upperMin Is Nothing AndAlso Not _upperMin.ErrorCheck() Then
				_tabControl.SelectedTab = _upperFloorMinTabPage
				Exit Sub
			End If
        End If
        If Not Me._lowerNotApplicableCheckBox.Checked Then
			If Not _lowerMax Is Nothing AndAlso Not _lowerMax.ErrorCheck() Then
				_tabControl.SelectedTab = _lowerFloorMaxTabPage
				Exit Sub
			End If
			If Not Me._lowerMin Is Nothing AndAlso Not _lowerMin.ErrorCheck() Then
				_tabControl.SelectedTab = _lowerFloorMinTabPage
				Exit Sub
			End If
        End If


		' A found group blocks registration only if it is not the active group, so re-saving the
		' group being edited is allowed.
		If _root.EditMode = EditModeKeys.設計内容の入力 Or _root.EditMode = EditModeKeys.設計内容の変更 Then
			Dim _sameContentGroup As Group = SearchPreexistingGroup()
			If Not _sameContentGroup Is Nothing AndAlso _
				_sameContentGroup IsNot _activeUnitDocument.ActiveGroup Then
				MessageBox.Show("グループ" + (_sameContentGroup.IndexOf + 1).ToString() + "に同じ設計内容が登録されています。", _
					Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Exit Sub
			End If
		End If

		' Cleared so that the StorePage calls made after the dialog below actually write the data.
		CancelStorePage = False

		Select Case _root.EditMode

			Case EditModeKeys.設計内容の入力

				' New-registration path: the dialog shows rooms for the selected type, and on OK a
				' new group is created, filled and stored, and the page is cleared for the next
				' entry.
				Dim dialog As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.新規登録)

				' Both handlers are attached for this dialog only and detached again once it
				' closes, whether or not OK was pressed.
				AddHandler dialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
				AddHandler dialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

				dialog.GroupNumber = 0
				dialog.DiagramDrawingEditer.ActiveItem = Nothing
				dialog.Summary = CreateDefaultSummary()

				' SelectedItem cannot be Nothing here because the method returned earlier when no
				' type was chosen.
				dialog.PlanTypeName = Me._typeComboBox.SelectedItem.ToString()
				dialog.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString())

				If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

					' Kept True while the new group is added and activated, and set back to False
					' only after the page has been reset.
					_activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True
					Dim newGroup As Group = _activeUnitDocument.Groups.Add()
					newGroup.Activate()
					newGroup.Summary = dialog.Summary
					Dim selectedRoom As DiagramRoom() = _document.DiagramRoot.Rooms.ToValidUnits(dialog.DiagramDrawingEditer.SelectedItems)
					newGroup.AddRooms(selectedRoom)

					' Removes each selected room from every other group, so a room moved from
					' group 2 into the new group no longer appears in group 2.
					For Each currentGroup As Group In _activeUnitDocument.Groups
						If Not currentGroup Is newGroup Then
							For Each room As DiagramRoom In selectedRoom
								If currentGroup.UnitList.Contains(room) Then
									currentGroup.UnitList.Remove(room)
								End If
							Next
						End If
					Next

					' StorePage writes into DestGroup and returns early without one, so the new
					' group must be set as the target first.
					_activeUnitDocument.DestGroup = newGroup

					' Stores the data, refreshes the container's group list, then resets the page,
					' clears the active group, clears the type and records the blank state.
					StorePage()
					ContainerForm.RefreshGroupList()
					ResetPage()

					_activeUnitDocument.ActiveGroup = Nothing
					_activeUnitDocument.Groups.ActiveGroupChangeEventCancel = False

                    ResetTypeComboBox()
                    SaveControlValues()

				End If

				RemoveHandler dialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
				RemoveHandler dialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

				dialog.Dispose()

			Case EditModeKeys.設計内容の変更

				' Overwrite path: the active group keeps its identity and receives the dialog's
				' summary, its rooms and, when needed, a modification reason.
				Dim dialog As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.上書き保存)

				AddHandler dialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
				AddHandler dialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

				dialog.GroupNumber = 0
				' If the summary box still holds the stored summary, a fresh default built from
				' the current controls is offered, falling back to the box text when the default
				' is empty. An edited summary is passed on unchanged.
				If Me._summaryTextBox.Text Is _activeUnitDocument.ActiveGroup.Summary OrElse _
						Me._summaryTextBox.Text = _activeUnitDocument.ActiveGroup.Summary Then
					Dim defaultSummary As String = CreateDefaultSummary()
					If defaultSummary.Length > 0 Then
						dialog.Summary = defaultSummary
					Else
						dialog.Summary = Me._summaryTextBox.Text
					End If
				Else
					dialog.Summary = Me._summaryTextBox.Text
				End If
				dialog.PreviousSummary = _activeUnitDocument.ActiveGroup.Summary

				dialog.PlanTypeName = Me._typeComboBox.SelectedItem.ToString()
				dialog.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString())

				If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

					' rc decides whether the change is saved. No receipt number gives 0 and saves
					' without a reason. A receipt number with a reason gives 1, which records the
					' reason and saves. A receipt number with reason None gives 10, and nothing is
					' changed even though OK was pressed.
					Dim rc As Short = 0
					If _document.Properties.ReceiptNumber.Length > 0 Then
						If dialog.ModifyReason <> GroupModifyReasonKeys.None Then
							rc = 1
						Else
							rc = 10
						End If
					End If

					If rc = 0 OrElse rc = 1 Then

						If rc = 1 Then
							Dim reason As GroupModifyReason = _activeUnitDocument.ActiveGroup.ModifyReasons.Add()
							reason.ModifyReason = dialog.ModifyReason
							reason.OtherText = dialog.ModifyReasonOtherText
						End If

						_activeUnitDocument.ActiveGroup.Summary = dialog.Summary
						Dim selectedRoom As DiagramRoom() = _document.DiagramRoot.Rooms.ToValidUnits(dialog.DiagramDrawingEditer.SelectedItems)
						' The selected rooms are added to the active group and then removed from
						' every other group, as in the new-registration path.
						_activeUnitDocument.ActiveGroup.AddRooms(selectedRoom)

						For Each currentGroup As Group In _activeUnitDocument.Groups
							If Not currentGroup Is _activeUnitDocument.ActiveGroup Then
								For Each room As DiagramRoom In selectedRoom
									If currentGroup.UnitList.Contains(room) Then
										currentGroup.UnitList.Remove(room)
									End If
								Next
							End If
						Next

						' The active group is made the store target so StorePage writes into it,
						' then the group combo box and list are refreshed.
						_activeUnitDocument.DestGroup = _activeUnitDocument.ActiveGroup

						StorePage()

						RefreshGroupComboBox()
						ContainerForm.RefreshGroupList()
						SaveControlValues()
					End If

				End If

				RemoveHandler dialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
				RemoveHandler dialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

				dialog.Dispose()

		End Select

	End Sub
	Protected Overrides Function SearchPreexistingGroup() As Group


		Return Nothing

	End Function
	Public Overrides Sub SaveControlValues()

		MyBase.SaveControlValues()

	End Sub

    ''' <summary>
    ''' Asks for confirmation only when the page has been edited. Input mode then clears the type
    ''' and the page; change mode resets the page and reloads the stored values.
    ''' </summary>
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsEdited Then
            If DialogResult.Yes <> MessageBox.Show( _
                  "設計内容を編集前の状態に戻します。" & vbCrLf & _
                  "よろしいですか?", _
                 Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) Then
                Exit Sub
            End If
        End If
        If EditMode = EditModeKeys.設計内容の入力 Then
            ResetTypeComboBox()
            ResetPage()
            RefreshTabPages()
            SaveControlValues()
        ElseIf EditMode = EditModeKeys.設計内容の変更 Then
            ResetPage()
            RefreshPage()
            SaveControlValues()
        End If
    End Sub
    ''' <summary>
    ''' Clearing the selection leaves SelectedIndex below zero, so RefreshTabPages hides the whole
    ''' main block until a type is chosen again.
    ''' </summary>
    Protected Sub ResetTypeComboBox()
        Me._typeComboBox.SelectedItem = Nothing
        Me._typeInputMessageLabel.Visible = True

        Me.RefreshTabPages()

    End Sub

    ''' <summary>
    ''' Builds the default summary from the standard boxes and adds one not-applicable note, with
    ''' the upper side taking precedence. Box 1 with the upper box ticked gives "重量床衝撃音対策等級 上階界床なし".
    ''' With no standard ticked, the result is empty and no note is added.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String

		Dim _str As String = ""
		If _standardCheckBox1.Checked Then
			_str &= "重量床衝撃音対策等級"
		ElseIf _standardCheckBox2.Checked Or _standardCheckBox3.Checked Then
			_str &= "相当スラブ厚"
		ElseIf _standardCheckBox4.Checked Then
            _str &= "重量床衝撃音対策等級(等級換算スラブ厚)"
        End If
		If _str.Length > 0 Then
			If _upperNotApplicableCheckBox.Checked Then
				_str &= " 上階界床なし"
			ElseIf _lowerNotApplicableCheckBox.Checked Then
                _str &= " 下階界床なし"
            End If
		End If
		Return _str

    End Function

    ''' <summary>
    ''' The sub-forms for the four tabs. RefreshTabPages creates or replaces them to match the
    ''' chosen standard, and they stay Nothing until a type and a standard have both been selected.
    ''' </summary>
    Private _upperMax As UnitWorkPageSoundFormBase = Nothing
    Private _upperMin As UnitWorkPageSoundFormBase = Nothing

    Private _lowerMax As UnitWorkPageSoundFormBase = Nothing
    Private _lowerMin As UnitWorkPageSoundFormBase = Nothing
    ''' <summary>
    ''' Rebuilds the tab contents from the current type, standard and not-applicable state. It does
    ''' nothing while _pageResetting is set, and hides the main block when no type is selected. It
    ''' ends by rebuilding the input control list.
    ''' </summary>
    Private Sub RefreshTabPages()

		If MyClass._pageResetting Then
			Exit Sub
		End If

		Dim isUpperEnabled As Boolean = Not Me._upperNotApplicableCheckBox.Checked
		Dim isLowerEnabled As Boolean = Not Me._lowerNotApplicableCheckBox.Checked

		' Layout stays suspended while panels are moved; both exits resume it with
		' ResumeLayout(True).
		Me.SuspendLayout()

		If Me._typeComboBox.SelectedIndex < 0 Then
			_blockMainPanel.Visible = False
			Me.ResumeLayout(True)
			Exit Sub
		Else
			_blockMainPanel.Visible = True
		End If

		' When no standard box is checked, the key stays None and matches no case below, so the
		' existing sub-forms are kept and only the header and tabs are hidden.
		Dim standardKey As DocumentUnitSoundHeavyFloorKeys = DocumentUnitSoundHeavyFloorKeys.None

		With Me._standardCheckGroupManager
			If Not .CheckedItem Is Nothing Then

				Select Case True
					Case .CheckedItem Is Me._standardCheckBox1
						_headerLabel1.Text = "8-1 イ 重量床衝撃音対策等級"
						standardKey = DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級
					Case .CheckedItem Is Me._standardCheckBox2
						_headerLabel1.Text = "8-1 ロ 相当スラブ厚"
						' On a wooden main construction, the second box selects the wooden slab
						' key too, so it gets the same sub-form class as the third box.
						standardKey = If(_isWooden, DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造, DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)
					Case .CheckedItem Is Me._standardCheckBox3
						_headerLabel1.Text = "8-1 ロ 相当スラブ厚"
						standardKey = DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造
					Case .CheckedItem Is Me._standardCheckBox4
						_headerLabel1.Text = "8-1   重量衝撃音対策等級(等級換算スラブ厚)"
						standardKey = DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚
				End Select
				_headerLabel1.Visible = True
				_upperNotApplicableCheckBox.Visible = True
				_lowerNotApplicableCheckBox.Visible = True
				_tabControl.Visible = True

			Else
				_headerLabel1.Visible = False
				_upperNotApplicableCheckBox.Visible = False
				_lowerNotApplicableCheckBox.Visible = False
				_tabControl.Visible = False
			End If
		End With
		' The header label's Tag may hold a companion Label, whose visibility is kept equal to the
		' header's.
		If _headerLabel1.Tag IsNot Nothing AndAlso _
			TypeOf _headerLabel1.Tag Is Label Then
			With DirectCast(_headerLabel1.Tag, Label)
				.Visible = _headerLabel1.Visible
			End With
		End If

		If isUpperEnabled Then

			Select Case standardKey
				Case DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級
					' A sub-form of the wrong class is replaced. Its panel lives in a tab page, so
					' it is first parented back to its own form; disposing the form then disposes
					' the panel and removes it from the tab. Switching from box 1 to box 2, for
					' example, replaces UnitSoundHeavyFloorPulseSound with
					' UnitSoundHeavyFloorSlab.
					If Me._upperMax Is Nothing OrElse Not TypeOf _upperMax Is UnitSoundHeavyFloorPulseSound Then
						If _upperMax IsNot Nothing Then
							_upperMax.WorkAreaPanel.Parent = _upperMax
							_upperMax.Dispose()
							_upperMax = Nothing
						End If
						' The block key passed here tells the sub-form which part of the document
						' it loads and saves.
						_upperMax = New UnitSoundHeavyFloorPulseSound(_root, Me, SoundDataBlockKeys.上階_最高)
					End If
					If _upperMin Is Nothing OrElse Not TypeOf _upperMin Is UnitSoundHeavyFloorPulseSound Then
						If _upperMin IsNot Nothing Then
							_upperMin.WorkAreaPanel.Parent = _upperMin
							_upperMin.Dispose()
							_upperMin = Nothing
						End If
						_upperMin = New UnitSoundHeavyFloorPulseSound(_root, Me, SoundDataBlockKeys.上階_最低)
					End If

				Case DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚
					If Me._upperMax Is Nothing OrElse Not TypeOf _upperMax Is UnitSoundHeavyFloorSlab Then
						If _upperMax IsNot Nothing Then
							_upperMax.WorkAreaPanel.Parent = _upperMax
							_upperMax.Dispose()
							_upperMax = Nothing
						End If
						_upperMax = New UnitSoundHeavyFloorSlab(_root, Me, SoundDataBlockKeys.上階_最高)
					End If
					If _upperMin Is Nothing OrElse Not TypeOf _upperMin Is UnitSoundHeavyFloorSlab Then
						If _upperMin IsNot Nothing Then
							_upperMin.WorkAreaPanel.Parent = _upperMin
							_upperMin.Dispose()
							_upperMin = Nothing
						End If
						_upperMin = New UnitSoundHeavyFloorSlab(_root, Me, SoundDataBlockKeys.上階_最低)
					End If

				Case DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造
					If Me._upperMax Is Nothing OrElse Not TypeOf _upperMax Is UnitSoundHeavyFloorSlabWooden Then
						If _upperMax IsNot Nothing Then
							_upperMax.WorkAreaPanel.Parent = _upperMax
							_upperMax.Dispose()
							_upperMax = Nothing
						End If
						_upperMax = New UnitSoundHeavyFloorSlabWooden(_root, Me, SoundDataBlockKeys.上階_最高)
					End If
					If _upperMin Is Nothing OrElse Not TypeOf _upperMin Is UnitSoundHeavyFloorSlabWooden Then
						If _upperMin IsNot Nothing Then
							_upperMin.WorkAreaPanel.Parent = _upperMin
							_upperMin.Dispose()
							_upperMin = Nothing
						End If
						_upperMin = New UnitSoundHeavyFloorSlabWooden(_root, Me, SoundDataBlockKeys.上階_最低)
					End If

				Case DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚
					If Me._upperMax Is Nothing OrElse Not TypeOf _upperMax Is UnitSoundHeavyFloorRankToSlab Then
						If _upperMax IsNot Nothing Then
							_upperMax.WorkAreaPanel.Parent = _upperMax
							_upperMax.Dispose()
							_upperMax = Nothing
						End If
						_upperMax = New UnitSoundHeavyFloorRankToSlab(_root, Me, SoundDataBlockKeys.上階_最高)
					End If
					If _upperMin Is Nothing OrElse Not TypeOf _upperMin Is UnitSoundHeavyFloorRankToSlab Then
						If _upperMin IsNot Nothing Then
							_upperMin.WorkAreaPanel.Parent = _upperMin
							_upperMin.Dispose()
							_upperMin = Nothing
						End If
						_upperMin = New UnitSoundHeavyFloorRankToSlab(_root, Me, SoundDataBlockKeys.上階_最低)
					End If
			End Select
			' Each side's panels are docked into their tab pages and are shown unless the key
			' equals Offset_等級; in that case the information labels are shown instead.
			If _upperMax IsNot Nothing Then
				_upperMax.WorkAreaPanel.Parent = _upperFloorMaxTabPage
				_upperMax.WorkAreaPanel.Dock = DockStyle.Fill
				_upperMax.WorkAreaPanel.Visible = standardKey <> DocumentUnitSoundHeavyFloorKeys.Offset_等級
			End If
			If _upperMin IsNot Nothing Then
				_upperMin.WorkAreaPanel.Parent = _upperFloorMinTabPage
				_upperMin.WorkAreaPanel.Dock = DockStyle.Fill
				_upperMin.WorkAreaPanel.Visible = standardKey <> DocumentUnitSoundHeavyFloorKeys.Offset_等級
			End If

			_informationLabel1.Visible = standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級
			_informationLabel2.Visible = standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級
		Else
			' On a not-applicable side the panels are undocked and hidden, and both information
			' labels for that side show the not-applicable text.
			_upperMax.WorkAreaPanel.Dock = DockStyle.None
			_upperMax.WorkAreaPanel.Visible = False
			_upperMin.WorkAreaPanel.Dock = DockStyle.None
			_upperMin.WorkAreaPanel.Visible = False
			_informationLabel1.Text = "上階界床該当なし"
			_informationLabel1.Visible = True
			_informationLabel2.Text = "上階界床該当なし"
			_informationLabel2.Visible = True
		End If

		' For the Offset_等級 key, the information labels on this side ask for a standard to be
		' chosen, replacing any not-applicable text.
		If standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級 Then
			_informationLabel1.Text = "基準を選択してください。"
			_informationLabel2.Text = "基準を選択してください。"
		End If

		' The lower side repeats the upper side's rules with the 下階 block keys and the lower tab
		' pages.
		If isLowerEnabled Then
			Select Case standardKey

				Case DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級
					If Me._lowerMax Is Nothing OrElse Not TypeOf _lowerMax Is UnitSoundHeavyFloorPulseSound Then
						If _lowerMax IsNot Nothing Then
							_lowerMax.WorkAreaPanel.Parent = _lowerMax
							_lowerMax.Dispose()
							_lowerMax = Nothing
						End If
						_lowerMax = New UnitSoundHeavyFloorPulseSound(_root, Me, SoundDataBlockKeys.下階_最高)
					End If
					If _lowerMin Is Nothing OrElse Not TypeOf _lowerMin Is UnitSoundHeavyFloorPulseSound Then
						If _lowerMin IsNot Nothing Then
							_lowerMin.WorkAreaPanel.Parent = _lowerMin
							_lowerMin.Dispose()
							_lowerMin = Nothing
						End If
						_lowerMin = New UnitSoundHeavyFloorPulseSound(_root, Me, SoundDataBlockKeys.下階_最低)
					End If

				Case DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚
					If Me._lowerMax Is Nothing OrElse Not TypeOf _lowerMax Is UnitSoundHeavyFloorSlab Then
						If _lowerMax IsNot Nothing Then
							_lowerMax.WorkAreaPanel.Parent = _lowerMax
							_lowerMax.Dispose()
							_lowerMax = Nothing
						End If
						_lowerMax = New UnitSoundHeavyFloorSlab(_root, Me, SoundDataBlockKeys.下階_最高)
					End If
					If _lowerMin Is Nothing OrElse Not TypeOf _lowerMin Is UnitSoundHeavyFloorSlab Then
						If _lowerMin IsNot Nothing Then
							_lowerMin.WorkAreaPanel.Parent = _lowerMin
							_lowerMin.Dispose()
							_lowerMin = Nothing
						End If
						_lowerMin = New UnitSoundHeavyFloorSlab(_root, Me, SoundDataBlockKeys.下階_最低)
					End If


				Case DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造
					If Me._lowerMax Is Nothing OrElse Not TypeOf _lowerMax Is UnitSoundHeavyFloorSlabWooden Then
						If _lowerMax IsNot Nothing Then
							_lowerMax.WorkAreaPanel.Parent = _lowerMax
							_lowerMax.Dispose()
							_lowerMax = Nothing
						End If
						_lowerMax = New UnitSoundHeavyFloorSlabWooden(_root, Me, SoundDataBlockKeys.下階_最高)
					End If
					If _lowerMin Is Nothing OrElse Not TypeOf _lowerMin Is UnitSoundHeavyFloorSlabWooden Then
						If _lowerMin IsNot Nothing Then
							_lowerMin.WorkAreaPanel.Parent = _lowerMin
							_lowerMin.Dispose()
							_lowerMin = Nothing
						End If
						_lowerMin = New UnitSoundHeavyFloorSlabWooden(_root, Me, SoundDataBlockKeys.下階_最低)
					End If


				Case DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚
					If Me._lowerMax Is Nothing OrElse Not TypeOf _lowerMax Is UnitSoundHeavyFloorRankToSlab Then
						If _lowerMax IsNot Nothing Then
							_lowerMax.WorkAreaPanel.Parent = _lowerMax
							_lowerMax.Dispose()
							_lowerMax = Nothing
						End If
						_lowerMax = New UnitSoundHeavyFloorRankToSlab(_root, Me, SoundDataBlockKeys.下階_最高)
					End If
					If _lowerMin Is Nothing OrElse Not TypeOf _lowerMin Is UnitSoundHeavyFloorRankToSlab Then
						If _lowerMin IsNot Nothing Then
							_lowerMin.WorkAreaPanel.Parent = _lowerMin
							_lowerMin.Dispose()
							_lowerMin = Nothing
						End If
						_lowerMin = New UnitSoundHeavyFloorRankToSlab(_root, Me, SoundDataBlockKeys.下階_最低)
					End If

			End Select
			If _lowerMax IsNot Nothing Then
				_lowerMax.WorkAreaPanel.Parent = _lowerFloorMaxTabPage
				_lowerMax.WorkAreaPanel.Dock = DockStyle.Fill
				_lowerMax.WorkAreaPanel.Visible = True
			End If
			If _lowerMin IsNot Nothing Then
                With _lowerMin.WorkAreaPanel
                    .Parent = _lowerFloorMinTabPage
                    .Dock = DockStyle.Fill
                    .Visible = True
                End With
			End If

			_informationLabel3.Visible = standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級
			_informationLabel4.Visible = standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級
		Else
			_lowerMax.WorkAreaPanel.Visible = False
			_lowerMin.WorkAreaPanel.Visible = False
            _informationLabel3.Text = "下階界床該当なし"
            _informationLabel3.Visible = True
            _informationLabel4.Text = "下階界床該当なし"
            _informationLabel4.Visible = True
		End If

		If standardKey = DocumentUnitSoundHeavyFloorKeys.Offset_等級 Then
			_informationLabel3.Text = "基準を選択してください。"
			_informationLabel4.Text = "基準を選択してください。"
		End If

		' The input control list is rebuilt because the set of sub-form controls on the page may
		' have just changed.
		InitializeInputControlsList(_documentWorkAreaPanel)

		Me.ResumeLayout(True)

	End Sub
	''' <summary>
	''' Either not-applicable box rebuilds the tabs and then brings forward the max tab of the side
	''' that was toggled.
	''' </summary>
	Private Sub OnNotApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lowerNotApplicableCheckBox.CheckedChanged, _upperNotApplicableCheckBox.CheckedChanged
		RefreshTabPages()

		If sender Is Me._upperNotApplicableCheckBox Then
			Me._tabControl.SelectedTab = Me._upperFloorMaxTabPage
		ElseIf sender Is Me._lowerNotApplicableCheckBox Then
			Me._tabControl.SelectedTab = Me._lowerFloorMaxTabPage
		End If
	End Sub

    ''' <summary>
    ''' Declared WithEvents so that the Handles clause below receives the manager's CheckedChanged.
    ''' </summary>
    Private WithEvents _standardCheckGroupManager As CheckGroupManager = Nothing
    Private Sub _standardCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _standardCheckGroupManager.CheckedChanged

		RefreshTabPages()

    End Sub
	''' <summary>
	''' Set in RefreshPage from the building's main construction type; RefreshTabPages reads it when
	''' the second standard box is chosen.
	''' </summary>
	Private _isWooden As Boolean = False

	''' <summary>
	''' Runs as a tab is being left, so values in hidden controls on that tab are cleared before the
	''' next tab shows.
	''' </summary>
	Private Sub _tabControl_SelectIndexChangeing(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles _tabControl.Deselecting
		HideCtrlValueClear(e.TabPage)
	End Sub

	''' <summary>
	''' Walks the control tree and resets only hidden controls: text boxes to empty, check boxes to
	''' unchecked, combo boxes to index -1. It descends into GroupBox and Panel children only.
	''' </summary>
	Private Sub HideCtrlValueClear(ByVal ctrl As Control)
		For Each item As Control In ctrl.Controls
			Select Case True
				Case TypeOf item Is TextBox
					If Not item.Visible Then
						With CType(item, TextBox)
							.Text = ""
						End With
					End If
				Case TypeOf item Is CheckBox
					If Not item.Visible Then
						With CType(item, CheckBox)
							.Checked = False
						End With
					End If
				Case TypeOf item Is ComboBox
					If Not item.Visible Then
						With CType(item, ComboBox)
							.SelectedIndex = -1
						End With
					End If
				Case TypeOf item Is GroupBox OrElse TypeOf item Is Panel
					HideCtrlValueClear(item)
			End Select
		Next
	End Sub

	''' <summary>
	''' Tab indexes 0 to 3 map to upper max, upper min, lower max and lower min. The matching panel
	''' gets focus first, then its first active control.
	''' </summary>
	Private Sub _tabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tabControl.SelectedIndexChanged
		Select Case Me._tabControl.SelectedIndex
			Case 0
				If _upperMax IsNot Nothing Then
					_upperMax.WorkAreaPanel.Focus()
					_upperMax.GetFirstActiveControl(_upperMax.WorkAreaPanel).Focus()
				End If
			Case 1
				If _upperMin IsNot Nothing Then
					_upperMin.WorkAreaPanel.Focus()
					_upperMin.GetFirstActiveControl(_upperMin.WorkAreaPanel).Focus()
				End If
			Case 2
				If _lowerMax IsNot Nothing Then
					_lowerMax.WorkAreaPanel.Focus()
					_lowerMax.GetFirstActiveControl(_lowerMax.WorkAreaPanel).Focus()
				End If
			Case 3
				If _lowerMin IsNot Nothing Then
					_lowerMin.WorkAreaPanel.Focus()
					_lowerMin.GetFirstActiveControl(_lowerMin.WorkAreaPanel).Focus()
				End If

		End Select
	End Sub

	''' <summary>
	''' Keeps equal side margins and a bottom margin; a client area 600 wide with the tab at Left 10
	''' gives a tab control 580 wide.
	''' </summary>
	Private Sub _blockMainPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _blockMainPanel.Resize
		_tabControl.Size = New Size(_blockMainPanel.ClientSize.Width - _tabControl.Left * 2, _
				_blockMainPanel.ClientSize.Height - _tabControl.Top - ZALLALORConstants.ControlMargin)

	End Sub

	''' <summary>
	''' The prompt label shows only while no type is selected, and the tabs are rebuilt for the new
	''' type.
	''' </summary>
	Private Sub _typeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _typeComboBox.SelectedIndexChanged
		Me._typeInputMessageLabel.Visible = (Me._typeComboBox.SelectedItem Is Nothing)
		RefreshTabPages()
	End Sub
    ''' <summary>
    ''' Ticking the box unlocks the type combo box. Unticking it locks the box again and restores
    ''' the type name stored in the document, provided that name is still in the list.
    ''' </summary>
    Private Sub _allowChangePlanTypeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _allowChangePlanTypeCheckBox.CheckedChanged
        Me._typeComboBox.Enabled = Me._allowChangePlanTypeCheckBox.Checked
        If Not Me._allowChangePlanTypeCheckBox.Checked Then
            Dim floor As DocumentUnitSoundHeavyFloor = DirectCast(_activeUnitDocument, DocumentUnitSoundHeavyFloor)
            If Me._typeComboBox.Items.Contains(floor.GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)) Then
                Me._typeComboBox.SelectedItem = floor.GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)
            End If
        End If
    End Sub


End Class
End Namespace
