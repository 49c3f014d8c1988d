' Drives the security input page for a housing unit, with all wiring done in the constructor that
' takes a root and a key. That constructor binds the page to the active document's UnitSecurity
' section and builds the form. It then groups checkboxes into CheckGroupManager instances,
' attaches handlers, syncs the maisonette and layer state, builds the input list and snapshots
' control values, in that order. RrfreshInputControls rebuilds the _inputControls list from fixed
' controls plus each floor panel. ResetPage re-applies the maisonette, floor-count and first
' entrance-group state, then scrolls to the top.
Imports Belsara
Imports Belsara.Utilitys
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class UnitSecurity
    Inherits UnitWorkPageFormBase

#Region "フィールド"

    ''' <summary>
    ''' Starts True and is cleared only by the parameterized constructor, after InitializeUnitForm
    ''' and InitializeControlDesignSettings have run; the parameterless constructor leaves it True.
    ''' </summary>
    Private _formInitializing As Boolean = True

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Although it sits under the property region, this is a plain private field initialized to
    ''' False, and nothing in this file changes it.
    ''' </summary>
    Private _pageInitializing As Boolean = False

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root">基幹オブジェクト</param>
    ''' <param name="containerKeyValue">画面識別キー</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' The base constructor runs before InitializeComponent; _root, read below, is never
        ' assigned in this constructor itself.
        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ActiveUnitDocument = _root.ActiveDocument.UnitSecurity

        ' The display key selects the DisplayItemTypes entry whose Note is passed to
        ' InitializeUnitForm along with the work area panel.
        _displayItemKey = WorkPageKeys.住戸_防犯

        InitializeUnitForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes.Item(_displayItemKey).Note, _workAreaPanel)

        ' Design settings are applied while _formInitializing is still True.
        InitializeControlDesignSettings(Me)

        _formInitializing = False

        ' Panels are stored in floor order, so index 0 is floor 1 and index 3 is floor 4.
        _floorPages = New List(Of Panel)
        _floorPages.Add(_floor1Panel)
        _floorPages.Add(_floor2Panel)
        _floorPages.Add(_floor3Panel)
        _floorPages.Add(_floor4Panel)

        ' Tags carry the group and item keys for the description controls; this file only assigns
        ' them.
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox2.Tag = DescriptionItemKeys.立面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.建具表
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' Layer boxes are tagged with their floor number as a string, "2" to "4"; there is no
        ' layer box for floor 1.
        _layer2CheckBox.Tag = "2"
        _layer3CheckBox.Tag = "3"
        _layer4CheckBox.Tag = "4"

        ' One manager holds all three layer boxes, so their checked states are handled as a single
        ' group.
        _checkGroupManager = New CheckGroupManager
        _checkGroupManager.AddItem(_layer2CheckBox)
        _checkGroupManager.AddItem(_layer3CheckBox)
        _checkGroupManager.AddItem(_layer4CheckBox)

        ' Four separate managers, numbered 1 to 4 like the floor panels, each pair an entrance box
        ' with its "other" alternative.
        _entranceCheckGroupManager1 = New CheckGroupManager
        _entranceCheckGroupManager1.AddItem(_entranceCheckBox1)
        _entranceCheckGroupManager1.AddItem(_entranceOtherCheckBox1)

        _entranceCheckGroupManager2 = New CheckGroupManager
        _entranceCheckGroupManager2.AddItem(_entranceCheckBox2)
        _entranceCheckGroupManager2.AddItem(_entranceOtherCheckBox2)

        _entranceCheckGroupManager3 = New CheckGroupManager
        _entranceCheckGroupManager3.AddItem(_entranceCheckBox3)
        _entranceCheckGroupManager3.AddItem(_entranceOtherCheckBox3)

        _entranceCheckGroupManager4 = New CheckGroupManager
        _entranceCheckGroupManager4.AddItem(_entranceCheckBox4)
        _entranceCheckGroupManager4.AddItem(_entranceOtherCheckBox4)

        ' Sixteen groups of three boxes are added in the order a, bi, bii, c for floor 1, then for
        ' floor 2 and onward. So the index is (n-1)*4 plus 0 to 3; for example, the c3 group sits
        ' at (3-1)*4+3 = 11.
        _checkGroups = New List(Of CheckGroupManager)

        Dim checkGroup As CheckGroupManager = Nothing
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_a1_CheckBox1)
        checkGroup.AddItem(_a1_CheckBox2)
        checkGroup.AddItem(_a1_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bi1_CheckBox1)
        checkGroup.AddItem(_bi1_CheckBox2)
        checkGroup.AddItem(_bi1_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bii1_CheckBox1)
        checkGroup.AddItem(_bii1_CheckBox2)
        checkGroup.AddItem(_bii1_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_c1_CheckBox1)
        checkGroup.AddItem(_c1_CheckBox2)
        checkGroup.AddItem(_c1_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_a2_CheckBox1)
        checkGroup.AddItem(_a2_CheckBox2)
        checkGroup.AddItem(_a2_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bi2_CheckBox1)
        checkGroup.AddItem(_bi2_CheckBox2)
        checkGroup.AddItem(_bi2_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bii2_CheckBox1)
        checkGroup.AddItem(_bii2_CheckBox2)
        checkGroup.AddItem(_bii2_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_c2_CheckBox1)
        checkGroup.AddItem(_c2_CheckBox2)
        checkGroup.AddItem(_c2_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_a3_CheckBox1)
        checkGroup.AddItem(_a3_CheckBox2)
        checkGroup.AddItem(_a3_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bi3_CheckBox1)
        checkGroup.AddItem(_bi3_CheckBox2)
        checkGroup.AddItem(_bi3_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bii3_CheckBox1)
        checkGroup.AddItem(_bii3_CheckBox2)
        checkGroup.AddItem(_bii3_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_c3_CheckBox1)
        checkGroup.AddItem(_c3_CheckBox2)
        checkGroup.AddItem(_c3_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_a4_CheckBox1)
        checkGroup.AddItem(_a4_CheckBox2)
        checkGroup.AddItem(_a4_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bi4_CheckBox1)
        checkGroup.AddItem(_bi4_CheckBox2)
        checkGroup.AddItem(_bi4_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_bii4_CheckBox1)
        checkGroup.AddItem(_bii4_CheckBox2)
        checkGroup.AddItem(_bii4_CheckBox3)
        _checkGroups.Add(checkGroup)
        checkGroup = New CheckGroupManager
        checkGroup.AddItem(_c4_CheckBox1)
        checkGroup.AddItem(_c4_CheckBox2)
        checkGroup.AddItem(_c4_CheckBox3)
        _checkGroups.Add(checkGroup)

        ' Only the first box of each of the sixteen groups gets this handler; boxes 2 and 3 are
        ' not hooked up here.
        AddHandler _a1_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _a2_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _a3_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _a4_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bi1_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bi2_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bi3_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bi4_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bii1_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bii2_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bii3_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _bii4_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _c1_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _c2_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _c3_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged
        AddHandler _c4_CheckBox1.CheckedChanged, AddressOf UnchInvasion_CheckBox_CheckedChanged

        ' Runs only after every group manager exists.
        RefreshLayerCheckBox()

        InitializeTabIndex(_workAreaPanel)

        ' Tab order is assigned over the whole work area first, then the maisonette box is forced
        ' to 0 so it comes first.
        _maisonetteCheckBox.TabIndex = 0

        ' The handler is called directly so that maisonette-dependent state is applied at startup
        ' without waiting for a real CheckedChanged event.
        _maisonetteCheckBox_CheckedChanged(_maisonetteCheckBox, New EventArgs)

        ' The input list is built after the layout-affecting calls above.
        RrfreshInputControls()

        ' The snapshot is taken last, so the saved values reflect the state left by all the
        ' startup calls above.
        SaveControlValues()

        ' Registers the security help topic for this page.
        root.SetHelpTopic(Me, HelpTopicIDs.防犯)
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 入力コントロールリストを生成する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RrfreshInputControls()
        ' Clearing first keeps repeated calls from duplicating entries. The order is the
        ' maisonette box, layers 2 to 4, then the contents of floor panels 1 to 4.
        _inputControls.Clear()

        _inputControls.Add(_maisonetteCheckBox)
        _inputControls.Add(Me._layer2CheckBox)
        _inputControls.Add(Me._layer3CheckBox)
        _inputControls.Add(Me._layer4CheckBox)

        InitializeInputControlsList(_floor1Panel)
        InitializeInputControlsList(_floor2Panel)
        InitializeInputControlsList(_floor3Panel)
        InitializeInputControlsList(_floor4Panel)
    End Sub

    ''' <summary>
    ''' ページをリセットする
    ''' </summary>
    ''' <remarks>主に、ページ表示時の初期化用として使用する</remarks>
    Public Overrides Sub ResetPage()
        ' Base reset runs before the page-specific steps.
        MyBase.ResetPage()

        ' Maisonette state is re-applied before RefreshFloorCount so the floor count is computed
        ' on the updated state.
        _maisonetteCheckBox_CheckedChanged(_maisonetteCheckBox, New EventArgs)

        RefreshFloorCount()

        ' Simulates a change in the first entrance group with _entranceCheckBox1 as the changed
        ' item; the other three entrance groups are not triggered here.
        OnEntranceGroupCheckBox_CheckedChanged(_entranceCheckGroupManager1, New CheckGroupManager.CheckedChangedEventArgs(_entranceCheckBox1))

        ' Returns the work area to the top each time the page is reset.
        _baseWorkAreaPanel.VerticalScroll.Value = 0

        ' Focus is requested only when the box is enabled.
        If _maisonetteCheckBox.Enabled Then _maisonetteCheckBox.Focus()

    End Sub
#End Region
End Class
End Namespace
