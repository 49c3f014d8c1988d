' Implements a work page for the wooden-building deterioration items, built as a partial form over
' BuildingWorkPageFormBase. The three-argument constructor first creates the designer controls. It
' then tags the description controls with item keys, groups related check boxes into
' CheckGroupManager instances and subscribes to the container's before-menu event. RefreshPage
' runs SetData, which copies values from _document.BuildingDeterioration into the controls, and
' then scrolls the work area to the top and calls RefreshEnableState. On closing, the description
' panel is released and then saved back to the same document section.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class BuildingDeteriorationWooden
    Inherits ZALLALOR.BuildingWorkPageFormBase

#Region "定数 ======================================================"

#End Region

#Region "属性 ======================================================"

    ''' <summary>
    ''' The owning deterioration form. Its MainTab holds the tab page for this work page, and its
    ''' ContainerForm supplies the description container. The validation handler and
    ''' ConnectDescription both dereference it.
    ''' </summary>
    Private WithEvents _mainDeteriorationForm As BuildingDeterioration = Nothing
    ''' <summary>
    ''' Each manager groups a set of related check boxes created by InitializeComponent. SetData and
    ''' the validation handler query the groups through FindTag and CheckedItem.
    ''' </summary>
    Private WithEvents _rankCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _atticSpaceVentilationCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _dampproofMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _underFloorVentilationCheckGroupManger As CheckGroupManager = Nothing
    Private WithEvents _outerWallCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _preservativeCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _waterproofBathroomCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _termiteRepellingCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _termiteRepellingDetailCheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Runs only InitializeComponent and leaves _mainDeteriorationForm and the check group managers
    ''' at Nothing. The members that use them therefore rely on the three-argument constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' The order matters: InitializeComponent must run before the tags and check group managers are
    ''' set, because those steps reference the controls it creates. The data reload and enable-state
    ''' refresh come last, after every group exists.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, _
                                          ByVal deteriorationForm As BuildingDeterioration)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナに必要です。
        Me.InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        _mainDeteriorationForm = deteriorationForm

        'ドキュメントの種類
        ActiveBuildingDocument = _root.ActiveDocument.BuildingStructureReinforceConcrete

        ' このワークページが表示する項目の種類
        _displayItemKey = WorkPageKeys.住棟_劣化の軽減

        ' フォームの共通設定を行う
        Me.InitializeBuildingForm(FixedDatas.DisplayItemTypes.Item(_displayItemKey).Note, _
                                  _workAreaPanel)
        ' 画面表示用データの初期化
        Me.InitializeControlDesignSettings(Me)
        ' フォームのタブインデックス設定
        Me.InitializeTabIndex(_workAreaPanel)

        ' 再検査時メッセージ表示
        AddHandler _containerForm.BeforeMenuButtonClick, _
                                AddressOf OnContainerBeforeMenuButtonClick

        '所見

        _descriptionPanel.Tag = DescriptionGroupKeys.グループ3

        ' These tags give each description control its item key, and the panel above carries the
        ' group key. The panel is later handed to LoadDescription and SaveDescription.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.立面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.断面図
        _descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox5.Tag = DescriptionItemKeys.伏図等
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' チェックグループマネージャの初期化
        _credentialCheckGroupManager = New CheckGroupManager()
        ' The three credential method boxes form one group. The before-menu validation reads its
        ' CheckedItem to decide whether a credential number is required.
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox3)
        _rankCheckGroupManager = New CheckGroupManager()
        _rankCheckGroupManager.AddItem(_rankCheckBox1)
        _rankCheckGroupManager.AddItem(_rankCheckBox2)
        _rankCheckGroupManager.AddItem(_rankCheckBox3)

        ' The outer wall group holds four boxes: ventilated structure, non-ventilated structure,
        ' K3 treatment and other.
        _outerWallCheckGroupManager = New CheckGroupManager()
        _outerWallCheckGroupManager.AddItem(_outerWallStructureCheckBox)
        _outerWallCheckGroupManager.AddItem(_nonOuterWallStructureCheckBox)
        _outerWallCheckGroupManager.AddItem(_outerWallK3CheckBox)
        _outerWallCheckGroupManager.AddItem(_outerWallOtherCheckBox)
        _preservativeCheckGroupManager = New CheckGroupManager()
        _preservativeCheckGroupManager.AddItem(_preservativeCheckBox2)
        _preservativeCheckGroupManager.AddItem(_preservativeCheckBox3)
        _preservativeCheckGroupManager.AddItem(_preservativeCheckBox4)
        _waterproofBathroomCheckGroupManager = New CheckGroupManager()
        _waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox1)
        _waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox2)
        _waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox3)
        _dampproofMethodCheckGroupManager = New CheckGroupManager()
        _dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox1)
        _dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox2)
        _dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox3)
        _underFloorVentilationCheckGroupManger = New CheckGroupManager()
        _underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox1)
        _underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox2)
        _underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox3)

        ' The termite treatment choice and its three detail options are kept in separate groups.
        ' The details are only filled from the document when the first treatment box is checked.
        _termiteRepellingCheckGroupManager = New CheckGroupManager()
        _termiteRepellingCheckGroupManager.AddItem(_termiteRepellingCheckBox1)
        _termiteRepellingCheckGroupManager.AddItem(_termiteRepellingCheckBox2)
        _termiteRepellingDetailCheckGroupManager = New CheckGroupManager()
        _termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox1)
        _termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox2)
        _termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox3)

        ' データの再読み込み
        ReflectionRank()
        ' コントロールの有効状態更新
        RefreshEnableState()
    End Sub

#End Region

#Region "イベント =================================================="

    ''' <summary>子パネルを含め独立できなかったため、この子コントロールを配置する親パネルを公開</summary>
    ''' <remarks></remarks>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            ' Exposes the panel that holds this page's child controls, so the owning form can
            ' place it.
            Return _workAreaPanel
        End Get
    End Property

#End Region

#Region "内部関数 =================================================="

    ''' <summary>メニュー変更前</summary>
    ''' <param name="cancel"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        ' The only rule checked is this one. When credential usage is checked, a credential method
        ' is selected and the number text is empty, the number box becomes the error target. For
        ' example, with the usage box and method box 2 checked and the text "", the menu change is
        ' cancelled.
        Dim errorTarget As Control
        Dim dt As TabPage

        errorTarget = Nothing
        '入力チェック
        If _credentialCheckBox.Checked _
            And Not _credentialCheckGroupManager.CheckedItem Is Nothing _
            And _credentialNumberTextBox.Text.Length = 0 Then
            '認定等活用
            errorTarget = _credentialNumberTextBox
        End If

        ' The condition reads "errorTarget is not Nothing", so it is true exactly when the
        ' credential check above failed.
        If errorTarget Is Nothing = False Then
            '入力エラー
            '該当のタブをクリックする
            If _mainDeteriorationForm.MainTab.SelectedTab.Tag Is Me = False Then
                ' Selects the tab page whose Tag is this work page, so the focused box becomes
                ' visible. If no page carries this tag, the selected tab stays unchanged.
                For Each dt In _mainDeteriorationForm.MainTab.TabPages
                    If dt.Tag Is Me Then
                        _mainDeteriorationForm.MainTab.SelectedTab = dt
                        Exit For
                    End If
                Next
            End If
            ' Setting the ByRef cancel flag tells the container to abandon the menu change. Focus
            ' moves to the empty number box before the message box is shown.
            cancel = True
            errorTarget.Focus()
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, _
                            MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        End If
    End Sub


    ''' <summary>データの設定</summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        ' Loads every stored value into the controls. ResetControlValues clears them first, so any
        ' control that is not assigned below keeps its reset state.
        Dim rank As Integer = 0
        Dim rankCheck As CheckBox
        Dim pillarCheck As CheckBox
        Dim pillarType As DataFixedKeyObjectItem(Of BuildingDeteriorationWoodenPillarTypes, BuildingDeteriorationWoodenPillarTypeKeys)

        'コントロールの再セット
        ResetControlValues(Me)

        ' All reads in this block go through the BuildingDeterioration section of the current
        ' document.
        With _document.BuildingDeterioration
            '認定書
            If .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用) Then
                _credentialCheckBox.Checked = True
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証) Then
                    _credentialMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定) Then
                    _credentialMethodCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認) Then
                    _credentialMethodCheckBox3.Checked = True
                End If
                _credentialNumberTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
            Else
                _credentialCheckBox.Checked = False
                _credentialMethodCheckBox1.Checked = False
                _credentialMethodCheckBox2.Checked = False
                _credentialMethodCheckBox3.Checked = False
                _credentialNumberTextBox.Text = ""
            End If
            '等級
            rank = .GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級)
            ' FindTag checks the box whose tag equals the stored rank. The Select Case then sets
            ' the boxes by position: rank 3 checks box 1, rank 2 checks box 2 and rank 1 checks
            ' box 3. Any other value, such as 0, unchecks all three.
            rankCheck = _rankCheckGroupManager.FindTag(rank, True)
            If rankCheck IsNot Nothing Then
                rankCheck.Checked = True
            End If
            Select Case rank
                Case 3
                    _rankCheckBox1.Checked = True
                Case 2
                    _rankCheckBox2.Checked = True
                Case 1
                    _rankCheckBox3.Checked = True
                Case Else
                    _rankCheckBox1.Checked = False
                    _rankCheckBox2.Checked = False
                    _rankCheckBox3.Checked = False
            End Select

            '外壁の軸組等
            _outerWallStructureCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
            _nonOuterWallStructureCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外)
            '外壁通気構造等選択時軸材データ
            Dim chk As Boolean
            chk = False
            ' The structure box that gates the pillar data depends on the rank. Rank 2 uses the
            ' non-ventilated box, and every other rank uses the ventilated box. For example, rank
            ' 2 with only the non-ventilated box stored as true still loads the pillar data.
            If rank = 2 Then
                chk = _nonOuterWallStructureCheckBox.Checked
            Else
                chk = _outerWallStructureCheckBox.Checked
            End If
            If chk Then
                ' Unchecks the item currently checked in the pillar group, so the stored flags
                ' below start from a cleared state.
                If Not _outerWallPillarGroupCheckBox.CheckedItem Is Nothing Then
                    _outerWallPillarGroupCheckBox.CheckedItem.Checked = False
                End If
                ' For each fixed pillar type that has a matching box, the type key is converted to
                ' a document key and the stored text is parsed. Types that convert to None are
                ' skipped. A value of "True" checks the box, while empty or unparsable text leaves
                ' boolFlg False and unchecks it.
                For Each pillarType In FixedDatas.BuildingDeteriorationWoodenPillarTypes
                    pillarCheck = _outerWallPillarGroupCheckBox.FindItemByTag(pillarType, False)
                    If Not pillarCheck Is Nothing Then
                        'フラグの復元
                        Dim boolFlg As Boolean = False
                        Dim codeKey As DocumentBuildingDeteriorationKeys = _document.BuildingDeterioration.ConvertFromBuildingDeteriorationWoodenPillarTypeKey(pillarType.Key)
                        If Not codeKey = DocumentBuildingDeteriorationKeys.None Then
                            Boolean.TryParse(_document.BuildingDeterioration.GetValue(codeKey), boolFlg)
                            pillarCheck.Checked = boolFlg
                        End If
                    End If
                Next
                ' The sill and plywood boxes are restored only inside this gated branch. When the
                ' gating box is false, they keep the values ResetControlValues gave them.
                _foundationCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等)
                _foundationCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
                _foundationCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_耐久性区分D1)
                _plywoodCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
                _plywoodCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板_耐久性区分D1)
            End If
            ' The K3 and other outer wall flags are read whatever the rank and gating result.
            _outerWallK3CheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
            _outerWallOtherCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
            '土台
            _preservativeCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
            _preservativeCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_K3以上の薬剤処理)
            _preservativeCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
            _preservativeCheckBox4.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_その他)

            '防水
            _waterproofBathroomCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_浴室ユニット)
            _waterproofBathroomCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
            _waterproofBathroomCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_その他)
            _waterproofDressingRoomCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
            _waterproofDressingRoomCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
            _waterproofDressingRoomCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_その他)
            '地盤
            _termiteRepellingCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_有り)
            '防蟻措置有り時の項目
            If _termiteRepellingCheckBox1.Checked Then
                ' The termite detail flags are read only when treatment is stored as present.
                ' Otherwise all three are forced off, even if the document still holds true values
                ' for them.
                _termiteRepellingDetailCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                _termiteRepellingDetailCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                _termiteRepellingDetailCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他)
            Else
                _termiteRepellingDetailCheckBox1.Checked = False
                _termiteRepellingDetailCheckBox2.Checked = False
                _termiteRepellingDetailCheckBox3.Checked = False

            End If
            ' The out-of-area flag is read on its own, outside the treatment branch.
            _termiteRepellingCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)

            '構造の床下
            _foundationHeightCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
            '防湿措置等
            _dampproofMethodCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
            _dampproofMethodCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
            _dampproofMethodCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)

            _underFloorVentilationCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置)
            '換気項目
            If _underFloorVentilationCheckBox.Checked Then
                ' The same gating applies here as for termite treatment. The ventilation details
                ' load only when the ventilation box is checked, and are cleared otherwise.
                _underFloorVentilationDetailCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                _underFloorVentilationDetailCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                _underFloorVentilationDetailCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
            Else
                _underFloorVentilationDetailCheckBox1.Checked = False
                _underFloorVentilationDetailCheckBox2.Checked = False
                _underFloorVentilationDetailCheckBox3.Checked = False

            End If
            ' Base insulation is read after the ventilation branch and does not depend on the
            ' ventilation box.
            _basicInsulationCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
            '小屋裏換気計画
            _atticSpaceVentilationCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
            _atticSpaceVentilationCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)


            _otherStructureMaterialCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_その他の構造部材)
        End With

        ' The description text is loaded after the With block, from the same document section that
        ' the tagged controls are saved to on closing.
        LoadDescription(_descriptionPanel, _document.BuildingDeterioration)
    End Sub

    ''' <summary>
    ''' Resets through the base class, scrolls back to the top and recomputes enabled states. It
    ''' does not reload the document data.
    ''' </summary>
    Public Overrides Sub ResetPage()

        MyBase.ResetPage()
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Reloads the document data before refreshing the enabled states, so RefreshEnableState works
    ''' on the check states that were just loaded. The scroll position is reset to the top in
    ''' between.
    ''' </summary>
    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        SetData()

        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
        RefreshEnableState()
    End Sub

    Protected Overrides Sub ConnectDescription(ByVal container As Control)

        ' Reparents the description panel only when it is not already inside the shared
        ' description container, so repeated calls leave the layout unchanged.
        If container.Parent Is _mainDeteriorationForm.ContainerForm.DescriptionContainer = False Then
            container.Parent = _mainDeteriorationForm.ContainerForm.DescriptionContainer
            _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
            ' Bottom-aligns the container within Panel1. For example, a Panel1 client height of
            ' 600 and a container height of 150 puts its top at y 450, while its left edge stays
            ' unchanged.
            _mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = New Point _
                (_mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, _
                _mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - _
                _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)
            ' Docking is applied after the container is resized, so the panel fills the container
            ' at its new height.
            container.Dock = DockStyle.Fill
            container.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Calls the base closing logic, then releases the description panel and saves its contents
    ''' into the document's BuildingDeterioration section, in that order.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, _document.BuildingDeterioration)
    End Sub

#End Region

End Class
End Namespace
