' Builds the long-term earthquake-resistance work page, which shows either an old-format or a
' new-format layout and keeps its panels in step with the user's check boxes. The constructor tags
' the description controls with item keys and puts related check boxes into CheckGroupManager
' groups. It routes their change events, and those of several single check boxes, to
' RefreshStructureStatus. That method picks the block panels that apply, clears values in panels
' that no longer apply, enables or disables dependent inputs and stacks the visible panels top to
' bottom. On load the page subscribes to the long-term container's menu-button event, so
' OnContainerBeforeMenuButtonClick can keep the window open while a chosen credential has no
' number.
Imports Belsara.TableAccess
Imports Belsara.Utilitys
Imports Belsara.Utilitys.Library
Imports Belsara.BaseCollections
Imports System.Collections.Generic
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
Partial Public Class LongTermEarthquake
    Inherits LongTermWorkPageFormBase

#Region " メンバー変数 "

    ''' <summary>
    ''' Selects the calc-method and limit-strength panels in the new format. Any value other than 木造
    ''' shows the non-wooden panels, and only 鉄筋 can enable the rank option, so the starting None
    ''' behaves as non-wooden.
    ''' </summary>
    Private _constructionType As ConstructionTypeKeys = ConstructionTypeKeys.None
    ''' <summary>
    ''' While True, RefreshStructureStatus returns at once without changing any control.
    ''' </summary>
    Private _pageInitializing As Boolean = False

    ''' <summary>
    ''' Managers for groups of related check boxes, created in the parameterised constructor. Their
    ''' CheckedChanged events drive the structure refresh, and CheckedItem is read when validating
    ''' before the window closes.
    ''' </summary>
    Private WithEvents _evaluationCredentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _limitStrengthCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _structureCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _otherRankCollapseCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _credentialNewCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _otherCalcMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _otherWoodenCalcMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _otherHorizontalMemberCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _otherGroundCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _isolationH12SubCheckGroupManager As CheckGroupManager = Nothing

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' Only builds the designer controls: no tags, managers or extra handlers are set up, so every
    ''' manager field stays Nothing.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)

        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ' The display item key is set before InitializeLongTermForm because its Note is looked up
        ' through that key.
        _displayItemKey = WorkPageKeys.長期_耐震性
        InitializeLongTermForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)
        InitializeControlColorSettings()
        InitializeTabIndex(_workAreaPanel)

        '■旧様式
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each old-format description control is tagged with its item key, and the panel Tag names
        ' the group the items belong to.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.構造計算書
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        ' Old-format credential methods: toggling the master credential box or changing the chosen
        ' method re-runs the refresh, so the method boxes and number field follow the master box.
        _credentialCheckGroupManager = New CheckGroupManager()
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _credentialCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _limitStrengthCheckGroupManager = New CheckGroupManager()
        _limitStrengthCheckGroupManager.AddItem(_limitStrengthCheckBox1)
        _limitStrengthCheckGroupManager.AddItem(_limitStrengthCheckBox2)
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged

        '■新様式
        _descriptionNewPanel.Tag = DescriptionGroupKeys.グループ1
        ' New-format description keys; the 認定書_基準法 box is the one the shared handler below checks
        ' and unchecks automatically.
        _descriptionNewCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionNewCheckBox2.Tag = DescriptionItemKeys.構造図
        _descriptionNewCheckBox3.Tag = DescriptionItemKeys.計算書
        _descriptionNewCheckBox4.Tag = DescriptionItemKeys.認定書_基準法
        _descriptionNewTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionNewTextBox2.Tag = DescriptionItemKeys.その他2

        ' Isolation versus other structure: whichever is checked decides the whole set of
        ' new-format panels that RefreshStructureStatus shows.
        _structureCheckGroupManager = New CheckGroupManager()
        _structureCheckGroupManager.AddItem(_structureIsolationCheckBox)
        _structureCheckGroupManager.AddItem(_structureOtherCheckBox)
        AddHandler _structureCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _otherRankCollapseCheckGroupManager = New CheckGroupManager()
        _otherRankCollapseCheckGroupManager.AddItem(_otherRankCollapseCheckBox1)
        _otherRankCollapseCheckGroupManager.AddItem(_otherRankCollapseCheckBox2)
        AddHandler _otherRankCollapseCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' Three evaluation credential methods; RefreshStructureStatus enables the third only when
        ' the evaluation rank is 2 or more.
        _evaluationCredentialCheckGroupManager = New CheckGroupManager()
        _evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox1)
        _evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox2)
        _evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox3)
        AddHandler _evaluationCredentialCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _credentialNewCheckGroupManager = New CheckGroupManager()
        _credentialNewCheckGroupManager.AddItem(_credentialMethodNewCheckBox1)
        _credentialNewCheckGroupManager.AddItem(_credentialMethodNewCheckBox2)
        AddHandler _credentialNewCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _credentialNewCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _otherCalcMethodCheckGroupManager = New CheckGroupManager()
        ' Exclusive is set to False so several calc methods can be checked together; the minister
        ' box belongs to this group and also drives the description box through the shared
        ' handler.
        _otherCalcMethodCheckGroupManager.Exclusive = False
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodCheckBox1)
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodCheckBox2)
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodCheckBox3)
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodCheckBox4)
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodCheckBox5)
        _otherCalcMethodCheckGroupManager.AddItem(_otherCalcMethodMinisterCheckBox)
        AddHandler _otherCalcMethodCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _otherWoodenCalcMethodCheckGroupManager = New CheckGroupManager()
        _otherWoodenCalcMethodCheckGroupManager.Exclusive = False
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox1)
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox2)
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox3)
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox4)
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox5)
        _otherWoodenCalcMethodCheckGroupManager.AddItem(_otherWoodenCalcMethodMinisterCheckBox)
        AddHandler _otherWoodenCalcMethodCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _otherHorizontalMemberCheckGroupManager = New CheckGroupManager()
        ' Sub-options under the first wooden calc method, also non-exclusive.
        _otherHorizontalMemberCheckGroupManager.Exclusive = False
        _otherHorizontalMemberCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox1SubA1)
        _otherHorizontalMemberCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox1SubA2)
        AddHandler _otherHorizontalMemberCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        _otherGroundCheckGroupManager = New CheckGroupManager()
        _otherGroundCheckGroupManager.Exclusive = False
        _otherGroundCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox1SubB1)
        _otherGroundCheckGroupManager.AddItem(_otherWoodenCalcMethodCheckBox1SubB2)
        AddHandler _otherGroundCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' Isolation H12 sub-options: checking the first one makes the refresh tick a description
        ' check box.
        _isolationH12SubCheckGroupManager = New CheckGroupManager()
        _isolationH12SubCheckGroupManager.AddItem(_isolationH12SubCheckBox1)
        _isolationH12SubCheckGroupManager.AddItem(_isolationH12SubCheckBox2)
        AddHandler _isolationH12SubCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' Single check boxes whose state changes which sub-options or document box are visible
        ' also trigger the refresh.
        AddHandler _isolationH12CheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _isolationH12SubCheckBox1.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _isolationH12SubCheckBox2.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _isolationDocumentCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _otherWoodenCalcMethodMinisterCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _otherCalcMethodMinisterCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler _credentialNewCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged

        ' Registers this page under its help topic.
        root.SetHelpTopic(Me, HelpTopicIDs.長期耐震性)

    End Sub

#End Region

#Region " 構造欄の状態更新 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     構造欄の表示状態を更新します。 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub RefreshStructureStatus()

        ' Skips all work while the page is being reset or initialised, when controls are filled in
        ' bulk and each change would otherwise lay out the page again.
        If PageResetting Or _pageInitializing Then
            Return
        End If

        Dim top As Integer
        Dim scrollValue As Integer
        ' Panels are collected in display order; the order they are added is the order in which
        ' they are stacked below.
        Dim visiblePanels As New List(Of Control)
        Dim descriptionControl As Control
        Dim credentialEntered As Boolean

        If _isNewFormat Then

            '■新様式の場合
            visiblePanels.Add(_blockStructurePanel)

            _evaluationCredentialMethodCheckBox1.Enabled = _isEvaluation
            _evaluationCredentialMethodCheckBox2.Enabled = _isEvaluation
            ' Example: with _isEvaluation True and rank 1, methods 1 and 2 are enabled and method
            ' 3 is disabled; rank 2 or higher enables all three.
            _evaluationCredentialMethodCheckBox3.Enabled = (_isEvaluation AndAlso _isEvaluationRank >= 2)
            _evaluationCredentialNumberLabel.Enabled = _isEvaluation
            _evaluationCredentialNumberTextBox.Enabled = _isEvaluation

            If _structureIsolationCheckBox.Checked Then

                ' Choosing isolation clears the values in every other-structure panel through
                ' ResetControlValues, so no entries remain for a structure type that no longer
                ' applies.
                ResetControlValues(_blockOtherRankPanel)
                ResetControlValues(_blockOtherCredentialNewPanel)
                ResetControlValues(_blockOtherCalcMethodPanel)
                ResetControlValues(_blockOtherCalcMethodWoodenPanel)
                ResetControlValues(_blockLimitStrengthPanel)
                ResetControlValues(_blockLimitStrengthWoodenPanel)

                visiblePanels.Add(_blockIsolationTopPanel)

                If _isolationH12CheckBox.Checked Then
                    _isolationH12SubCheckBox1.Visible = True
                    _isolationH12SubCheckBox2.Visible = True

                    ' When the first H12 sub-option is checked, the first new-format description
                    ' check box whose Tag is 5 is checked, and Exit For stops after that one.
                    ' Nothing here unchecks it again.
                    If _isolationH12SubCheckBox1.Checked Then
                        For Each descriptionControl In _descriptionNewPanel.Controls
                            If TypeOf descriptionControl Is CheckBox AndAlso CInt(descriptionControl.Tag) = 5 Then
                                DirectCast(descriptionControl, CheckBox).Checked = True
                                Exit For
                            End If
                        Next
                    End If

                    ' The document box is shown while either sub-option is checked; its own change
                    ' also triggers the refresh.
                    If _isolationH12SubCheckBox1.Checked Or _isolationH12SubCheckBox2.Checked Then
                        _isolationDocumentCheckBox.Visible = True
                    Else
                        _isolationDocumentCheckBox.Visible = False
                    End If
                Else
                    ' Unchecking H12 hides the sub-options and the document box but leaves their
                    ' checked state as it was.
                    _isolationH12SubCheckBox1.Visible = False
                    _isolationH12SubCheckBox2.Visible = False
                    _isolationDocumentCheckBox.Visible = False
                End If

            ElseIf _structureOtherCheckBox.Checked Then

                ' Choosing other structure clears the isolation panel's values. If neither
                ' structure box is checked, only the structure panel is shown.
                ResetControlValues(_blockIsolationTopPanel)

                visiblePanels.Add(_blockOtherRankPanel)
                ' The warning follows IsWooden, which reads the document's building data and not
                ' _constructionType.
                _labelOtherRankCollapseWarning.Visible = IsWooden()

                visiblePanels.Add(_blockOtherCredentialNewPanel)

                ' A credential counts as entered only when the master box, a method and a
                ' non-empty number are all present. Example: master checked, method 2 checked,
                ' number empty gives False, so the calc-method and limit-strength panels stay
                ' visible. Typing the number does not refresh by itself; only Return in the number
                ' box or a check change does.
                credentialEntered = False
                _credentialMethodNewCheckBox1.Enabled = _credentialNewCheckBox.Checked
                _credentialMethodNewCheckBox2.Enabled = _credentialNewCheckBox.Checked
                _credentialNumberNewLabel.Enabled = _credentialNewCheckBox.Checked
                _credentialNumberNewTextBox.Enabled = _credentialNewCheckBox.Checked
                If _credentialNewCheckBox.Checked AndAlso _
                    (_credentialMethodNewCheckBox1.Checked Or _credentialMethodNewCheckBox2.Checked) AndAlso _
                    _credentialNumberNewTextBox.Text.Length > 0 Then
                    credentialEntered = True
                End If

                If Not credentialEntered Then

                    ' The wooden layout also enables the wall-quantity panel from the first wooden
                    ' method and the second method's sub-control from the second.
                    If _constructionType = ConstructionTypeKeys.木造 Then
                        visiblePanels.Add(_blockOtherCalcMethodWoodenPanel)
                        _calcWallQuantityPanel.Enabled = _otherWoodenCalcMethodCheckBox1.Checked
                        _otherWoodenCalcMethodCheckBox2Sub.Enabled = _otherWoodenCalcMethodCheckBox2.Checked
                        visiblePanels.Add(_blockLimitStrengthWoodenPanel)
                    Else
                        visiblePanels.Add(_blockOtherCalcMethodPanel)
                        visiblePanels.Add(_blockLimitStrengthPanel)
                    End If

                    ' The rank option is enabled only for 鉄筋 with the second calc method checked.
                    ' Otherwise it is disabled and also unchecked, so no hidden value remains.
                    If _constructionType = ConstructionTypeKeys.鉄筋 AndAlso _otherCalcMethodCheckBox2.Checked Then
                        _otherCalcMethodCheckBox2Rank1.Enabled = True
                    Else
                        _otherCalcMethodCheckBox2Rank1.Enabled = False
                        _otherCalcMethodCheckBox2Rank1.Checked = False
                    End If

                End If

            End If

        Else

            '■旧様式の場合
            visiblePanels.Add(_blockOpeningPanel)

            ' Old format: the method boxes and number field are usable only while the master
            ' credential box is checked.
            _credentialMethodCheckBox1.Enabled = _credentialCheckBox.Checked
            _credentialMethodCheckBox2.Enabled = _credentialCheckBox.Checked
            _credentialNumberLabel.Enabled = _credentialCheckBox.Checked
            _credentialNumberTextBox.Enabled = _credentialCheckBox.Checked

            visiblePanels.Add(_blockMainPanel)

        End If

        ' Layout is suspended so all panel moves are applied in one pass when ResumeLayout runs.
        _workAreaPanel.SuspendLayout()

        ' The scroll position is saved and restored afterwards, so the user's view does not jump
        ' when panels are shown or hidden.
        scrollValue = _workAreaPanel.VerticalScroll.Value
        top = _displayItemHeaderLabel1.Bottom

        Dim visiblePanel, workAreaControl As Control

        For Each visiblePanel In visiblePanels
            visiblePanel.Visible = True
            ' Each panel is placed at the running top plus its top margin and stretched to the
            ' client width, and the next top is its bottom plus its bottom margin. Example: header
            ' bottom 40, margins 3 and 5, height 100: the panel sits at 43 and the next top is
            ' 148.
            visiblePanel.Location = New Point(0, top + visiblePanel.Margin.Top)
            visiblePanel.Width = _workAreaPanel.ClientSize.Width
            top = visiblePanel.Bottom + visiblePanel.Margin.Bottom
        Next

        ' Only Panels whose name contains "_block" are hidden here; header labels and other
        ' controls keep their visibility.
        For Each workAreaControl In _workAreaPanel.Controls
            If TypeOf workAreaControl Is Panel AndAlso workAreaControl.Name.IndexOf("_block") >= 0 AndAlso _
                Not visiblePanels.Contains(workAreaControl) Then
                workAreaControl.Visible = False
            End If
        Next

        _workAreaPanel.VerticalScroll.Value = scrollValue
        _workAreaPanel.ResumeLayout(True)

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     申請建築物が木造かどうかを返します。 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Function IsWooden() As Boolean

        Dim structureValue As Integer
        Dim building As DocumentApplicationBuilding = _document.ApplicationBuilding

        structureValue = building.GetIntValue(DocumentApplicationBuildingKeys.構造)
        ' A structure code of 1, 2 or 3 counts as wooden; otherwise the partial-structure field is
        ' checked for the same codes, and any other value in both gives False.
        Select Case structureValue
            Case 1, 2, 3
                Return True
            Case Else
                structureValue = building.GetIntValue(DocumentApplicationBuildingKeys.一部)
                Select Case structureValue
                    Case 1, 2, 3
                        Return True
                    Case Else
                        building = Nothing
                        Return False
                End Select
        End Select

    End Function

#End Region

#Region " 親Window状態変化 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     親Windowが閉じる直前の処理を行います。 </summary>
    ''' <param name="cancel">
    '''     [in] Windowを閉じない場合はTrueを設定。 </param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        Dim focusControl As Control = Nothing

        ' Only one field is flagged even if several numbers are missing. The evaluation number is
        ' checked first, and it is required whenever any evaluation method is chosen, with no
        ' master box.
        If _isNewFormat Then

            '■新様式の場合
            If _evaluationCredentialCheckGroupManager.CheckedItem IsNot Nothing And _
                _evaluationCredentialNumberTextBox.Text.Length = 0 Then
                '評定・認定番号が空の場合
                focusControl = _evaluationCredentialNumberTextBox
            ElseIf _credentialNewCheckBox.Checked And _credentialNewCheckGroupManager.CheckedItem IsNot Nothing And _
                _credentialNumberNewTextBox.Text.Length = 0 Then
                '認定書(告示等)（基準法）・認定番号が空の場合
                focusControl = _credentialNumberNewTextBox
            End If

        Else

            '■旧様式の場合
            If _credentialCheckBox.Checked And _credentialCheckGroupManager.CheckedItem IsNot Nothing And _
                _credentialNumberTextBox.Text.Length = 0 Then
                '建設省番号が空の場合
                focusControl = _credentialNumberTextBox
            End If

        End If

        ' Setting cancel stops the container from going on. Focus moves to the empty number field
        ' before the message, so the user lands on it after dismissing the message.
        If focusControl IsNot Nothing Then
            cancel = True
            focusControl.Focus()
            MessageBox.Show("番号を入力してください。", Application.ProductName, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

#End Region

#Region " イベント "

    ''' <summary>
    ''' The container form is taken from the active document's long-term container and the close
    ''' check is attached here, on load, not in the constructor.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

    End Sub

    ''' <summary>
    ''' Mirrors the sender's state onto the 認定書_基準法 description box. Example: checking the minister
    ''' calc box checks it; unchecking either sender unchecks it, even while the other sender is
    ''' still checked.
    ''' </summary>
    Private Sub _isolationH12SubCheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _isolationH12SubCheckBox1.CheckedChanged, _otherCalcMethodMinisterCheckBox.CheckedChanged

        Dim senderCheckBox As CheckBox = DirectCast(sender, CheckBox)

        If senderCheckBox.Checked Then
            If Not _descriptionNewCheckBox4.Checked Then
                _descriptionNewCheckBox4.Checked = True
            End If
        ElseIf _descriptionNewCheckBox4.Checked Then
            _descriptionNewCheckBox4.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Adapter so that plain check box events share the single refresh path.
    ''' </summary>
    Private Sub OnStructureCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        RefreshStructureStatus()
    End Sub

    ''' <summary>
    ''' Adapter so that group-manager events share the same refresh path.
    ''' </summary>
    Private Sub OnStructureTabCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs)
        RefreshStructureStatus()
    End Sub

    Private Sub _otherCredentialTextBox_keyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles _credentialNumberNewTextBox.KeyDown, _credentialNumberTextBox.KeyDown

        ' Text edits in the number boxes have no change handler here, so pressing Return is what
        ' re-evaluates whether the credential now counts as entered.
        If e.KeyCode = Keys.Return Then
            RefreshStructureStatus()
        End If

    End Sub

#End Region

#Region " 初期化 "

    ''' <summary>
    ''' Gathers this page's header labels so the shared long-term colour settings are applied to
    ''' them.
    ''' </summary>
    Private Sub InitializeControlColorSettings()

        Dim displayItemHeaderLabels As Control()
        Dim headerLabels As Control()

        displayItemHeaderLabels = New Control() {_displayItemHeaderLabel1, _displayItemHeaderLabel2, _displayItemHeaderLabel3}
        headerLabels = New Control() {_headerLabel1, _headerLabel2, _headerLabel3, _headerLabel4, _
                                      _headerLabel5, _headerLabel6, _headerLabel7, _headerLabel8}

        InitializeLongTermColorSettings(displayItemHeaderLabels, headerLabels)

    End Sub

#End Region

#Region " コントロール "

#End Region


    '------------------------------------------
    '----------------  End of ZALLALOR.LongTermEarthquakeクラスの定義  ----------------
    '------------------------------------------
End Class
End Namespace
