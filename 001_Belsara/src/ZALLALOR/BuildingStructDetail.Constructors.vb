' Builds the structure page for a residential building. It reads the building's construction type
' from the document, picks an explanatory note from fixed data to match that type, and hands it to
' the base form setup. It then groups related check boxes under CheckGroupManager instances and
' attaches change handlers to groups and single boxes, choosing the wooden or non-wooden
' calculation-method boxes by construction type. It also fills the combo boxes and tags the
' description controls. Only after all of this is wired does it refresh the structure and ground
' tab states and switch the pile sheet's first two columns to a fixed number-editor mode.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

#Region "メンバー変数"

#Region "チェックグループマネージャ"

#End Region '"チェックグループマネージャ"

#Region "地盤改良工法"

#End Region '"地盤改良工法"

#End Region '"メンバー変数"

#Region "コンストラクタ"

    ''' <summary>
    ''' デザイン用のコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '
        InitializeComponent()
        '
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root">ルート</param>
    ''' <param name="containerKeyValue">コンテナキー</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' Visual Basic requires the base constructor call to be the first statement. Everything
        ' below runs after it, including the reads of _document and _editManager, which this file
        ' never assigns.
        MyBase.New(root, containerKeyValue)
        '
        InitializeComponent()
        '
        If _document.ApplicationBuilding IsNot Nothing Then
            ' When ApplicationBuilding is Nothing this is skipped, so _constructionType keeps the
            ' value it held before. The Select and both 木造 branches below then work from that
            ' value.
            Me._constructionType = _document.ApplicationBuilding.GetConstructionType(False)
        End If
        '
        Dim note As String = ""
        ' Only 木造, 鉄筋 and 鉄骨 produce a note, each from the DisplayItemTypes entry of its own
        ' work-page key. For example, 鉄骨 reads the Note of 住棟_構造_鉄骨. Any other construction type
        ' leaves note as the empty string it started with, and that is passed to
        ' InitializeBuildingForm.
        Select Case Me._constructionType
            Case Belsara.FixedDataObjects.ConstructionTypeKeys.木造
                note = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_構造_木造).Note
            Case Belsara.FixedDataObjects.ConstructionTypeKeys.鉄筋
                note = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_構造_鉄筋コンクリート).Note
            Case Belsara.FixedDataObjects.ConstructionTypeKeys.鉄骨
                note = FixedDatas.DisplayItemTypes(WorkPageKeys.住棟_構造_鉄骨).Note
        End Select
        '
        Me._displayItemKey = WorkPageKeys.住棟_構造
        '
        InitializeBuildingForm(note, _workAreaPanel)
        '
        InitializeControlDesignSettings(Me)
        '
        InitializeTabIndex(_workAreaPanel)

        ' _pileSheet is added to the edit manager's NonInitializeSheets before the status refresh
        ' and the editor loop at the end of this constructor.
        Me._editManager.NonInitializeSheets.Add(_pileSheet)

        ' The tab page itself stops scrolling. The inner panel fills the tab and scrolls instead,
        ' so the content scrolls inside the panel rather than the whole page.
        Me._structureTabpage.AutoScroll = False
        Me._containerStructurePanel.Dock = DockStyle.Fill
        Me._containerStructurePanel.AutoScroll = True

        ' The ground tab uses the same layout as the structure tab: the page does not scroll, and
        ' the docked inner panel does.
        Me._groundTabPage.AutoScroll = False
        Me._containerGroundPanel.Dock = DockStyle.Fill
        Me._containerGroundPanel.AutoScroll = True
        '
        '' チェックグループマネージャを初期化 '' --------------------------------------------
        ' 住宅全面に関わる構造形式 '
        Me._structureCheckGroupManager = New CheckGroupManager()
        ' This group keeps the manager's default Exclusive setting. Other groups below set
        ' Exclusive to False explicitly.
        Me._structureCheckGroupManager.AddItem(Me._structureIsolationCheckBox)
        Me._structureCheckGroupManager.AddItem(Me._structureOtherCheckBox)
        ' Most structure-tab groups report to this one handler, so any change in these groups ends
        ' up in OnStructureTabCheckGroupManager_CheckedChanged.
        AddHandler Me._structureCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' 免震 副告示12号 構造関係
        Me._isolationH12SubCheckGroupManager = New CheckGroupManager()
        ' These two boxes are also wired one by one to OnStructureCheckBox_CheckedChanged further
        ' down. A change on either box can therefore reach both handlers.
        Me._isolationH12SubCheckGroupManager.AddItem(Me._isolationH12SubCheckBox1)
        Me._isolationH12SubCheckGroupManager.AddItem(Me._isolationH12SubCheckBox2)
        AddHandler Me._isolationH12SubCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged


        ' 免震 免震建築物であることラベル(風)
        Me._isolationRankWindCheckGroupManager = New CheckGroupManager()
        Me._isolationRankWindCheckGroupManager.AddItem(Me._isolationRankWindCheckBox1)
        Me._isolationRankWindCheckGroupManager.AddItem(Me._isolationRankWindCheckBox2)
        AddHandler Me._isolationRankWindCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' 免震 免震建築物であることラベル(積雪)
        Me._isolationRankSnowCheckGroupManager = New CheckGroupManager()
        Me._isolationRankSnowCheckGroupManager.AddItem(Me._isolationRankSnowCheckBox1)
        Me._isolationRankSnowCheckGroupManager.AddItem(Me._isolationRankSnowCheckBox2)
        AddHandler Me._isolationRankSnowCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        ' その他
        ' その他構造　計算方法は複数チェック可能 '
        Me._otherCalcMethodCheckGroupManager = New CheckGroupManager()
        ' Exclusive is turned off before any item is added, so several calculation methods can
        ' stay checked together.
        Me._otherCalcMethodCheckGroupManager.Exclusive = False
        ' Only one set of calculation-method boxes is registered, either the wooden set or the
        ' general set, depending on _constructionType. The sub-groups for the wooden basis and
        ' ground boxes are created only in this branch. For other construction types
        ' _otherHorizontalMemberCheckGroupManager and _otherGroundCheckGroupManager are not
        ' created here, so code that uses them must allow for Nothing.
        If Me._constructionType = ConstructionTypeKeys.木造 Then
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox2)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox3)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox4)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox5)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherWoodenCalcMethodMinisterCheckBox)

            '　その他構造　地盤・基礎（根拠）
            Me._otherHorizontalMemberCheckGroupManager = New CheckGroupManager()
            ' Like the parent calculation-method group, this group allows both basis boxes to be
            ' checked at once.
            Me._otherHorizontalMemberCheckGroupManager.Exclusive = False
            Me._otherHorizontalMemberCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1SubA1)
            Me._otherHorizontalMemberCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1SubA2)
            AddHandler Me._otherHorizontalMemberCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

            '　その他構造　地盤関係
            Me._otherGroundCheckGroupManager = New CheckGroupManager()
            ' All three ground-related sub boxes may be checked together.
            Me._otherGroundCheckGroupManager.Exclusive = False
            Me._otherGroundCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1SubB1)
            Me._otherGroundCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1SubB2)
            Me._otherGroundCheckGroupManager.AddItem(Me._otherWoodenCalcMethodCheckBox1SubB3)
            AddHandler Me._otherGroundCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged
        Else
            ' In the non-wooden case the six general boxes take the same places in the group as
            ' the six wooden boxes in the other branch. The last box in each set is the minister
            ' box.
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodCheckBox1)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodCheckBox2)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodCheckBox3)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodCheckBox4)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodCheckBox5)
            Me._otherCalcMethodCheckGroupManager.AddItem(Me._otherCalcMethodMinisterCheckBox)
        End If
        ' The handler is attached after the branch, so it applies to whichever set of boxes was
        ' registered.
        AddHandler Me._otherCalcMethodCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        '　その他構造　崩壊メカニズム時　ランク割り当て
        Me._otherRankCollapseCheckGroupManager = New CheckGroupManager()
        ' The collapse and damage rank groups each hold three boxes. They keep the default
        ' Exclusive setting.
        Me._otherRankCollapseCheckGroupManager.AddItem(Me._otherRankCollapseCheckBox1)
        Me._otherRankCollapseCheckGroupManager.AddItem(Me._otherRankCollapseCheckBox2)
        Me._otherRankCollapseCheckGroupManager.AddItem(Me._otherRankCollapseCheckBox3)
        AddHandler Me._otherRankCollapseCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        '　その他構造　損傷限界時　ランク割り当て
        Me._otherRankDamageCheckGroupManager = New CheckGroupManager()
        Me._otherRankDamageCheckGroupManager.AddItem(Me._otherRankDamageCheckBox1)
        Me._otherRankDamageCheckGroupManager.AddItem(Me._otherRankDamageCheckBox2)
        Me._otherRankDamageCheckGroupManager.AddItem(Me._otherRankDamageCheckBox3)
        AddHandler Me._otherRankDamageCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        '　その他構造　ランク割り当て　風
        Me._otherRankWindCheckGroupManager = New CheckGroupManager()
        ' The wind and snow rank groups under その他 mirror the 免震 wind and snow groups above, with
        ' two boxes each.
        Me._otherRankWindCheckGroupManager.AddItem(Me._otherRankWindCheckBox1)
        Me._otherRankWindCheckGroupManager.AddItem(Me._otherRankWindCheckBox2)
        AddHandler Me._otherRankWindCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged

        '　その他構造　ランク割り当て　積雪
        Me._otherRankSnowCheckGroupManager = New CheckGroupManager()
        Me._otherRankSnowCheckGroupManager.AddItem(Me._otherRankSnowCheckBox1)
        Me._otherRankSnowCheckGroupManager.AddItem(Me._otherRankSnowCheckBox2)
        AddHandler Me._otherRankSnowCheckGroupManager.CheckedChanged, AddressOf OnStructureTabCheckGroupManager_CheckedChanged


        ' 添付図書１－１　の（）内
        Me._otherCredential1_1CheckGroupManager = New CheckGroupManager()
        ' The four credential groups get their handlers only after all four are built. Unlike the
        ' groups above, they use OnStructureCheckBox_CheckedChanged rather than the tab-manager
        ' handler.
        Me._otherCredential1_1CheckGroupManager.AddItem(Me._otherCredentialCollapseSubCheckBox1)
        Me._otherCredential1_1CheckGroupManager.AddItem(Me._otherCredentialCollapseSubCheckBox2)
        Me._otherCredential1_1CheckGroupManager.AddItem(Me._otherCredentialCollapseSubCheckBox3)

        ' 添付図書１－２　の（）内
        Me._otherCredential1_2CheckGroupManager = New CheckGroupManager()
        Me._otherCredential1_2CheckGroupManager.AddItem(Me._otherCredentialDamageSubCheckBox1)
        Me._otherCredential1_2CheckGroupManager.AddItem(Me._otherCredentialDamageSubCheckBox2)
        Me._otherCredential1_2CheckGroupManager.AddItem(Me._otherCredentialDamageSubCheckBox3)

        ' 添付図書１－４　の（）内
        Me._otherCredential1_4CheckGroupManager = New CheckGroupManager()
        Me._otherCredential1_4CheckGroupManager.AddItem(Me._otherCredentialWindSubCheckBox1)
        Me._otherCredential1_4CheckGroupManager.AddItem(Me._otherCredentialWindSubCheckBox2)
        Me._otherCredential1_4CheckGroupManager.AddItem(Me._otherCredentialWindSubCheckBox3)

        ' 添付図書１－５　の（）内
        Me._otherCredential1_5CheckGroupManager = New CheckGroupManager()
        Me._otherCredential1_5CheckGroupManager.AddItem(Me._otherCredentialSnowSubCheckBox1)
        Me._otherCredential1_5CheckGroupManager.AddItem(Me._otherCredentialSnowSubCheckBox2)
        Me._otherCredential1_5CheckGroupManager.AddItem(Me._otherCredentialSnowSubCheckBox3)

        '' チェックボックスイベント設定 '' --------------------------------------------------
        ' 添付図書１－１
        AddHandler Me._otherCredential1_1CheckGroupManager.CheckedChanged, AddressOf Me.OnStructureCheckBox_CheckedChanged
        ' 添付図書１－２
        AddHandler Me._otherCredential1_2CheckGroupManager.CheckedChanged, AddressOf Me.OnStructureCheckBox_CheckedChanged
        ' 添付図書１－４
        AddHandler Me._otherCredential1_4CheckGroupManager.CheckedChanged, AddressOf Me.OnStructureCheckBox_CheckedChanged
        ' 添付図書１－５
        AddHandler Me._otherCredential1_5CheckGroupManager.CheckedChanged, AddressOf Me.OnStructureCheckBox_CheckedChanged

        '地盤工法タブの工法選択　のCheckGroupManager
        Me._structureMethodCheckGroupManager = New CheckGroupManager()
        'この工法で改良する
        Me._structureMethodCheckGroupManager.AddItem(Me._structureMethodCheckBox1)
        '固有工法で改良する
        Me._structureMethodCheckGroupManager.AddItem(Me._structureMethodCheckBox2)

        '地盤工法タブの工法選択　のCheckGroupManager
        Me._improveStructureMethodCheckGroupManager = New CheckGroupManager()
        'この工法で改良する
        Me._improveStructureMethodCheckGroupManager.AddItem(Me._improveStructureMethodCheckBox1)
        '固有工法で改良する
        Me._improveStructureMethodCheckGroupManager.AddItem(Me._improveStructureMethodCheckBox2)

        '地盤工法タブの改良工法　のCheckGroupManager
        Me._improveModeCheckGroupManager = New CheckGroupManager()
        '改良工法１
        Me._improveModeCheckGroupManager.AddItem(Me._improveModeCheckBox1)
        '改良工法２
        Me._improveModeCheckGroupManager.AddItem(Me._improveModeCheckBox2)

        ' 杭基礎　Ｈ12地盤→杭基礎 '
        Me._pileFoundationTypeCheckGroupManager = New CheckGroupManager()
        ' Exclusive is set to False after the two boxes are added. No CheckedChanged handler is
        ' attached to this manager here, and the same is true of the three ground-tab method and
        ' mode groups just above.
        Me._pileFoundationTypeCheckGroupManager.AddItem(Me._pileFoundationTypeCheckBox1)
        Me._pileFoundationTypeCheckGroupManager.AddItem(Me._pileFoundationTypeCheckBox2)
        Me._pileFoundationTypeCheckGroupManager.Exclusive = False

        ' The two pile foundation method boxes are not put into a group manager. Each one reports
        ' its own change to OnPileFoundationMethod_CheckedChanged.
        AddHandler Me._pileFoundationMethodCheckBox1.CheckedChanged, AddressOf OnPileFoundationMethod_CheckedChanged
        AddHandler Me._pileFoundationMethodCheckBox2.CheckedChanged, AddressOf OnPileFoundationMethod_CheckedChanged

        ' その他キーチェックボックスイベント'
        AddHandler Me._isolationH12CheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        ' These are the same boxes already held by _isolationH12SubCheckGroupManager, so they feed
        ' both the group handler and this per-box handler.
        AddHandler Me._isolationH12SubCheckBox1.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._isolationH12SubCheckBox2.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged

        ' These single 免震 boxes are not in any group. They use the same per-box handler as the H12
        ' box.
        AddHandler Me._isolationDocumentCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._isolationRankSnowNotApplicableCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._isolationCredentialWindCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._isolationCredentialSnowCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged

        ' その他構造　その他,建築基準法37条2号に基づく国土交通大臣の認定 '
        AddHandler Me._otherRankSnowNotApplicableCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        ' This matches the branch used when the calculation-method group was filled. Only the
        ' minister box that was actually registered gets a handler, and the other one stays
        ' unwired.
        If Me._constructionType = ConstructionTypeKeys.木造 Then
            AddHandler Me._otherWoodenCalcMethodMinisterCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        Else
            AddHandler Me._otherCalcMethodMinisterCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        End If
        ' The four credential parent boxes are wired one by one. Their sub boxes report through
        ' the credential group managers, and both paths land in
        ' OnStructureCheckBox_CheckedChanged.
        AddHandler Me._otherCredentialCollapseCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._otherCredentialDamageCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._otherCredentialWindCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged
        AddHandler Me._otherCredentialSnowCheckBox.CheckedChanged, AddressOf OnStructureCheckBox_CheckedChanged

        '地盤工法タブの工法選択
        AddHandler Me._structureMethodCheckBox2.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        '地盤工法タブの地盤の形状
        AddHandler Me._groundFormCheckBox4.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        '地盤工法タブの工法選択
        AddHandler Me._improveStructureMethodCheckBox2.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        '地盤工法タブの地盤の形状
        AddHandler Me._improveFormCheckBox4.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        '地盤工法タブの改良工法
        AddHandler Me._improveModeCheckBox1.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        ' Both improve-mode boxes are wired. For the two method groups only the second box is
        ' wired, as are the fourth ground-form and improve-form boxes.
        AddHandler Me._improveModeCheckBox2.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged

        ' These three top-level ground-tab boxes share OnGroundCheckBox_CheckedChanged with the
        ' detail boxes above.
        AddHandler Me._groundCheckBox.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        AddHandler Me._improveCheckBox.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged
        AddHandler Me._pileCheckBox.CheckedChanged, AddressOf Me.OnGroundCheckBox_CheckedChanged

        ' Each combo box gets its item list first. The text boxes beside them start disabled, and
        ' nothing in this constructor enables them again.
        InitSurveyMethodComboBox(Me._groundSurveyMethodComboBox1)
        InitSurveyMethodComboBox(Me._groundSurveyMethodComboBox2)
        Me._groundSurveyMethodTextBox1.Enabled = False
        Me._groundSurveyMethodTextBox2.Enabled = False
        ' Two pairs of combo boxes share the improve-method list: the ground-tab pair and the
        ' separate improve-method pair.
        InitImproveMethodComboBox(Me._groundImproveComboBox1)
        InitImproveMethodComboBox(Me._groundImproveComboBox2)
        InitImproveMethodComboBox(Me._improveMethodComboBox1)
        InitImproveMethodComboBox(Me._improveMethodComboBox2)
        Me._groundImproveTextBox1.Enabled = False
        Me._groundImproveTextBox2.Enabled = False
        Me._improveMethodTextBox1.Enabled = False
        Me._improveMethodTextBox2.Enabled = False

        ' Item keys repeat across the three description groups. For example, 仕様書 is on
        ' _descriptionCheckBox1, 5 and 7, so an item tag alone does not identify a group. Each
        ' group box therefore carries its own DescriptionGroupKeys tag.
        Me._descriptionGroupBox1.Tag = DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.構造図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.計算書
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.認定書_基準法
        ' _descriptionCheckBox10 belongs to group 1 even though its number follows group 3's
        ' boxes. It adds 認定書_品確法 next to 認定書_基準法.
        Me._descriptionCheckBox10.Tag = DescriptionItemKeys.認定書_品確法
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' Group 2 uses 調査書 in place of 構造図 and 計算書, plus its own three その他 text boxes.
        Me._descriptionGroupBox2.Tag = DescriptionGroupKeys.グループ2
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox6.Tag = DescriptionItemKeys.調査書
        Me._descriptionTextBox4.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox5.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox6.Tag = DescriptionItemKeys.その他3

        ' Group 3 combines 仕様書, 調査書 and 構造図, again with three その他 text boxes.
        Me._descriptionGroupBox3.Tag = DescriptionGroupKeys.グループ3
        Me._descriptionCheckBox7.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox8.Tag = DescriptionItemKeys.調査書
        Me._descriptionCheckBox9.Tag = DescriptionItemKeys.構造図
        Me._descriptionTextBox7.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox8.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox9.Tag = DescriptionItemKeys.その他3

        ' Unlike the description controls, each combo box's Tag holds a label control rather than
        ' an enum key. This ties every combo to its own label.
        Me._groundSurveyMethodComboBox1.Tag = Me._groundSurveyMethodLabel1
        Me._groundSurveyMethodComboBox2.Tag = Me._groundSurveyMethodLabel2
        Me._groundImproveComboBox1.Tag = Me._groundImproveLabel1
        Me._groundImproveComboBox2.Tag = Me._groundImproveLabel2
        Me._improveMethodComboBox1.Tag = Me._improveMethodLabel1
        Me._improveMethodComboBox2.Tag = Me._improveMethodLabel2

        ' Removing the Return and Tab entries from the sheet's ShortCuts means those keys are no
        ' longer bound to the sheet's shortcut actions.
        Me._pileSheet.ShortCuts.Remove(Keys.Return)
        Me._pileSheet.ShortCuts.Remove(Keys.Tab)

        ' The structure and ground states are refreshed only after every group manager, handler
        ' and combo box above exists. Both refreshes run before the sheet editors are changed.
        RefreshStructureStatus()
        RefreshGroundStatus()

        Dim c As Integer, r As Integer
        ' Only columns 0 and 1 are changed. Each of their cells must use a NumberEditor, because
        ' CType on a reference type throws if a cell's editor is of another type.
        For c = 0 To 1
            ' Rows run from 0 to MaxRows - 1. With MaxRows at 0 the inner loop does nothing.
            For r = 0 To Me._pileSheet.MaxRows - 1
                ' Every row in these two columns gets the same EditMode, converted from the
                ' integer 1.
                CType(Me._pileSheet(c, r).Editor, GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor).EditMode = CType(1, GrapeCity.Win.ElTabelleSheet.Editors.EditMode)
            Next r
        Next
        '
        root.SetHelpTopic(Me, HelpTopicIDs.構造の安定)
    End Sub

#End Region '"コンストラクタ"

End Class
End Namespace
