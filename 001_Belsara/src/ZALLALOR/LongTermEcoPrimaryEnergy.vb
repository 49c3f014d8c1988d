' Shows the primary-energy page of the long-term eco screen, moving document flags into linked
' check boxes and checking input before the container's menu buttons act. The constructor builds
' the controls and tags the description-field controls with keys. It also registers check boxes
' with check group managers and subscribes OnContainerBeforeMenuButtonClick, which can cancel a
' menu action and bring this page's tab forward. SetData copies document values into the controls
' while _pageInitializing is True. When this page's tab is clicked, the description panel is
' attached to the eco form's shared description container. On closing, the panel is released and
' the three description groups are saved back to LongTermEco.
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects


Namespace ZALLALOR
Partial Public Class LongTermEcoPrimaryEnergy
    Inherits LongTermWorkPageFormBase

#Region "クラス変数"
    ''' <summary>
    ''' 画面を表示するエコのフォーム
    ''' </summary>
    Private WithEvents _mainEcoForm As LongTermEco = Nothing

#Region "パネル間のチェックボックスグループを連動させるための変数"
    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to their CheckedChanged events. The
    ''' credential manager and the credential-method manager are also bound by AddHandler in the
    ''' constructor, and that handler runs both RefreshEnableState and RefreshStatus.
    ''' </summary>
    Private WithEvents _credentialCheckManager As CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _newStandardCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _buildingEvalutionCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Neither outer-wall manager has any CheckedChanged handler in this class, so changing those
    ''' boxes does not refresh the enable state here.
    ''' </summary>
    Private WithEvents _outerWallCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _std2outerWallCheckGroupManager As CheckGroupManager = Nothing
#End Region


#End Region


#Region "初期処理"
    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 初期化の後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root">ルートオブジェクト</param>
    ''' <param name="containerKeyValue">ワークページコンテナキー</param>
    ''' <param name="ecoForm">一次エネルギーを表示するエコのフォーム</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal ecoForm As LongTermEco)
        ' The base constructor runs before InitializeComponent, because Visual Basic requires
        ' MyBase.New to be the first statement of a constructor.
        MyBase.New(root, containerKeyValue)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 初期化の後で初期化を追加します。

        ' 画面を表示するエコのフォームを保持
        _mainEcoForm = ecoForm

        ' 項目キーを直接設定
        _displayItemKey = WorkPageKeys.長期_省エネ

        ' フォームを初期化
        InitializeLongTermForm(DirectCast(FixedDatas.DisplayItemTypes(_displayItemKey), DataFixedKeyObjectItem(Of DisplayItemTypes, WorkPageKeys)).Note, _workAreaPanel)

        '表示のデザインの初期化
        InitializeControlDesignSettings(Me)

        '色の初期化
        InitializeControlColorSettings()

        'TabIndexの初期化
        InitializeTabIndex(_workAreaPanel)

        'コンテナーフォームのイベントに入れる
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        '表示変更用書込み欄タグをセット
        _descriptionGroupBox1.Tag = DescriptionGroupKeys.グループ2
        ' Item keys repeat across groups: 仕上表 and 仕様書 appear under all three group keys and その他
        ' under each. A control is therefore identified by its item key together with its group
        ' box's group key.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox3.Tag = DescriptionItemKeys.面積表

        ' Text boxes take the free-text keys. Groups 2 and 4 have two of these each, and group 3
        ' has one.
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        _descriptionGroupBox2.Tag = DescriptionGroupKeys.グループ3
        _descriptionCheckBox4.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox5.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox6.Tag = DescriptionItemKeys.平面図

        _descriptionTextBox3.Tag = DescriptionItemKeys.その他

        _descriptionGroupBox3.Tag = DescriptionGroupKeys.グループ4
        _descriptionCheckBox7.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox8.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox9.Tag = DescriptionItemKeys.平面図
        ' The equipment-list and system-diagram keys are tagged only in the group keyed グループ4.
        _descriptionCheckBox10.Tag = DescriptionItemKeys.機器表
        _descriptionCheckBox11.Tag = DescriptionItemKeys.系統図

        _descriptionTextBox4.Tag = DescriptionItemKeys.その他
        _descriptionTextBox5.Tag = DescriptionItemKeys.その他2

#Region "チェックボックスグループの設定"
        '認定書の用注
        _credentialCheckManager = New CheckGroupManager
        ' Both credential-use boxes join one manager. Its change event reaches
        ' OnCheckBox_CheckedChanged through the AddHandler below.
        _credentialCheckManager.AddItem(_credentialCheckBox)
        _credentialCheckManager.AddItem(_credentialPartCheckBox)

        '認定書等の方法
        _credentialCheckGroupManager = New CheckGroupManager
        ' The three credential methods form one group; OnContainerBeforeMenuButtonClick reads
        ' these boxes to decide whether a number is required.
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox3)

        '適用する基準
        _newStandardCheckGroupManager = New CheckGroupManager
        _newStandardCheckGroupManager.AddItem(_newStandardCheckBox1)
        _newStandardCheckGroupManager.AddItem(_newStandardCheckBox2)

        '住棟、住戸を適合させる種類
        _buildingEvalutionCheckGroupManager = New CheckGroupManager
        _buildingEvalutionCheckGroupManager.AddItem(_buildingEvalutionCheckBox1)
        _buildingEvalutionCheckGroupManager.AddItem(_buildingEvalutionCheckBox2)
        _buildingEvalutionCheckGroupManager.AddItem(_buildingEvalutionCheckBox3)

        '基準1外皮の種類
        _outerWallCheckGroupManager = New CheckGroupManager
        ' Only one check box is registered with the standard-1 outer-wall manager.
        _outerWallCheckGroupManager.AddItem(_std1OuterWallCheckBox1)

        '基準2外皮の種類
        _std2outerWallCheckGroupManager = New CheckGroupManager
        _std2outerWallCheckGroupManager.AddItem(_std2OuterWallCheckBox1)
        _std2outerWallCheckGroupManager.AddItem(_std2OuterWallCheckBox2)

        'チェックグループマネージャーのチェックの変更を連動
        AddHandler _credentialCheckManager.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        ' The credential-method manager is also listed in the Handles clause of
        ' OnCheckGroupManager_ChackedChanged, so a change there runs both handlers.
        AddHandler _credentialCheckGroupManager.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
#End Region

    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' ワークエリアをデザイナに見せるためのプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            ' Returns the panel that the form was initialized with, so the designer can see the
            ' work area.
            Return Me._workAreaPanel
        End Get
    End Property
#End Region


#Region "入力データ処理"

    ''' <summary>
    ''' チェックを適切に入れる
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        'エラーのある場所を取得
        Dim errorControl As Control = Nothing

        'エラーチェック
        If _credentialCheckBox.Checked AndAlso _
            (_credentialMethodCheckBox1.Checked Or _
            _credentialMethodCheckBox2.Checked Or _
            _credentialMethodCheckBox3.Checked) AndAlso _
            _credentialNumberTextBox.Text.Length = 0 Then
            ' A number is required only when credential use is checked and at least one method is
            ' chosen. For example, credential checked, method 2 checked and empty text marks this
            ' box. The partial-use box alone never triggers it.
            errorControl = Me._credentialNumberTextBox
        End If

        'エラーの場所があるならフォーカス設定とタブ移動
        If errorControl IsNot Nothing Then
            'タブ移動
            If _mainEcoForm.MainTab.SelectedTab.Tag IsNot Me Then
                ' If another tab is showing, the tab whose Tag is this page is found by a linear
                ' search and selected, so the focus call below lands on a visible control. If no
                ' tab carries this page, the selection is left unchanged.
                For Each tabPageItem As TabPage In _mainEcoForm.MainTab.TabPages
                    If tabPageItem.Tag Is Me Then
                        _mainEcoForm.MainTab.SelectedTab = tabPageItem
                        Exit For
                    End If
                Next
            End If

            'キャンセル
            cancel = True

            'フォーカス設定
            errorControl.Focus()

            'エラーメッセージ
            MessageBox.Show("番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Leaving here keeps cancel at True for the code that raised BeforeMenuButtonClick.
            Exit Sub
        End If

    End Sub

#End Region

#Region "イベント処理"

    ''' <summary>
    ''' 入力フォーカス設定用処理（デバッグ用）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
        ' Moving focus to the panel on mouse entry is skipped while the number box has focus, so
        ' typing a credential number is not interrupted.
        If Me._credentialNumberTextBox.Focused = False Then
            _workAreaPanel.Focus()
        End If
    End Sub

#Region "記述欄表示処理"

    Private Sub _mainEcoForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainEcoForm.TabPageClicked
        ' Only a tab click for this page attaches the description panel; clicks for the eco form's
        ' other pages are ignored here.
        If selectedDetailForm Is Me Then
            ConnectDescription(_descriptionPanel)
        End If
    End Sub

    ''' <summary>
    ''' On Load, the long-term container is looked up in the active document's container collection
    ''' and cast with DirectCast. A container of another type throws InvalidCastException, and the
    ''' validation handler is then subscribed to the result.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '長期コンテナーを取得
        _containerForm = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)

        'コンテナーフォームのイベントに入れる
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

    End Sub

    ''' <summary>
    ''' チェックボックスのチェックが変更したトキに発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' 入力可能状態と表示状態更新
        RefreshEnableState()

        ' ステータスを更新
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' Changes to the standard and building-evaluation groups refresh only the enable state,
    ''' without calling RefreshStatus.
    ''' </summary>
    Private Sub OnCheckGroupManager_ChackedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _credentialCheckGroupManager.CheckedChanged, _newStandardCheckGroupManager.CheckedChanged, _buildingEvalutionCheckGroupManager.CheckedChanged
        RefreshEnableState()
    End Sub
#End Region

#Region "初期処理（色）"
    ''' <summary>
    ''' 色の初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeControlColorSettings()

        '表示項目ヘッダーの色設定
        Dim displayItemControlArr() As Control = {Me._displayItemHeaderLabel1}

        'フレームのヘッダー部分の配列
        Dim headerControlArr() As Control = {Me._headerLabel1, _
        Me._headerLabel2, _
        Me._headerLabel3, _
        Me._headerLabel4, _
        Me._headerLabel5, _
        Me._headerLabel6, _
        Me._headerLabel7, _
        Me._headerLabel8, _
         Me._headerLabel9, _
        Me._headerLabel10}

        'デフォルトの色に設定
        InitializeLongTermColorSettings(displayItemControlArr, headerControlArr)
    End Sub
#End Region

#Region "コントロール更新処理（画面への表示）"

    ''' <summary>
    ''' ドキュメントのデータを画面に表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        '初期設定開始
        _pageInitializing = True

        '一旦全データを初期設定
        ResetControlValues(Me)

        '直にドキュメントを使用する。
        With _document.LongTermEco
            '一次エネルギー認証書等、認定書
            If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用) OrElse .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用_住宅部分) Then
                ' This block runs only when one of the two credential-use flags is set in the
                ' document. Otherwise the reset above leaves the credential controls at their
                ' defaults.
                _credentialCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用)
                _credentialPartCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用_住宅部分)

                ' Method boxes are only ever set to True here, relying on ResetControlValues to
                ' have cleared them. Several may end up checked if the document holds several
                ' method flags.
                If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_製造者認証) Then : _credentialMethodCheckBox1.Checked = True : End If
                If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_型式認定) Then : _credentialMethodCheckBox2.Checked = True : End If
                If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_特認) Then : _credentialMethodCheckBox3.Checked = True : End If

                ' The credential number is copied as text only inside this block, so a stored
                ' number is not shown when neither credential flag is set.
                _credentialNumberTextBox.Text = .GetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_認定番号)

            End If

            '適用する基準
            If Not _credentialCheckBox.Checked Then
                'ドキュメントの内容を画面にセット
                If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_性能基準) Then
                    ' Standards load only when the credential box is unchecked. Performance takes
                    ' precedence over specification: with both flags set, only box 1 and the
                    ' standard-1 details load, and the standard-2 boxes stay reset.
                    _newStandardCheckBox1.Checked = True
                    '基準１
                    _buildingEvalutionCheckBox1.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住戸評価)
                    _buildingEvalutionCheckBox2.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計)
                    _buildingEvalutionCheckBox3.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計共用部)
                    ' Standard-1 detail boxes are filled one to one from their _Web keys, and the
                    ' whole group is skipped when the specification standard is chosen instead.
                    _dimensionCheckBox1.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_床面積合計_Web)
                    _dimensionCheckBox2.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_主居室面積_Web)
                    _dimensionCheckBox3.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_その他居室_Web)
                    _std1OuterWallCheckBox1.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_性能基準)
                    _std1RoomAreaCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_断熱性能等_Web)
                    _std1HeatMethodCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_暖房方式_Web)
                    _std1CoolMethodCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_冷房方式_Web)
                    _std1VentMethodCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_換気設備方式_Web)
                    _std1VentHeatExchangeCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_熱交換型換気設備_Web)
                    _std1HotWaterSourceCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_給湯熱源機_Web)
                    _std1HotWaterPipeCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_配管_Web)
                    _std1HotWaterTapCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_水栓_Web)
                    _std1HotWaterBathtubCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_浴槽_Web)
                    _std1HotWaterSolarCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_太陽熱給湯装置_Web)
                    _std1LightingCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_照明_照明設備_Web)
                    _std1SolarPowerCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_太陽光発電の採用_Web)
                    _std1CoGenerationCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_コージェネレーション_Web)

                    '共同住宅の場合
                    If _buildingEvalutionCheckBox3.Checked Then
                        ' Shared-area equipment loads only when the third building-evaluation box
                        ' is checked. That box was itself set from the document a few lines above,
                        ' so those assignments must stay before this test.
                        _std1AirconCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_空調設備_Web)
                        _std1VentilationCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_換気設備_Web)
                        _std1IlluminationCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_照明設備_Web)
                        _std1HotWaterSupplyCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_給湯設備_Web)
                        _std1ElevatorCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_昇降機_Web)
                        _std1EfficientEnergyCheckBox.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_エネルギー利用効率化設備_Web)
                    End If

                ' Reached only when the performance-standard flag is false, so the two standard
                ' boxes are never both set by this method.
                ElseIf .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_仕様基準) Then
                    _newStandardCheckBox2.Checked = True
                    '基準2
                    _std2OuterWallCheckBox1.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_性能基準)
                    ' Both standard-2 envelope boxes are loaded straight from the document, and
                    ' either or both may be checked.
                    _std2OuterWallCheckBox2.Checked = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_仕様基準)
                End If
            End If

        End With

        '書込み欄用データを読込み
        LoadDescription(_descriptionGroupBox1, _document.LongTermEco)
        ' Description groups load after the check boxes, still inside the _pageInitializing
        ' window, each reading the same LongTermEco section.
        LoadDescription(_descriptionGroupBox2, _document.LongTermEco)
        LoadDescription(_descriptionGroupBox3, _document.LongTermEco)

        '初期設定終了
        _pageInitializing = False
    End Sub

#End Region


#End Region

#Region "記述欄表示処理"

    ''' <summary>
    ''' 記述欄を指定コントロールに表示
    ''' </summary>
    ''' <param name="container">記述欄を表示するコントロール</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        '記述欄の状態を設定
        If container.Parent IsNot _mainEcoForm.ContainerForm.DescriptionContainer Then
            '別の記述用コントロールに連結している場合
            container.Parent = _mainEcoForm.ContainerForm.DescriptionContainer
            ' The shared container takes this panel's height and is moved to the bottom of the
            ' split container's first panel, keeping its left. For example, a client height of 600
            ' and a panel height of 150 put its top at 450.
            _mainEcoForm.ContainerForm.DescriptionContainer.Height = container.Height
            _mainEcoForm.ContainerForm.DescriptionContainer.Location = New Point(_mainEcoForm.ContainerForm.DescriptionContainer.Left, _mainEcoForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - _mainEcoForm.ContainerForm.DescriptionContainer.Height)
            'アンカー調整
            container.Dock = DockStyle.Fill
            ' Docking and showing happen only on reattachment; when the panel already sits in the
            ' shared container, the whole block is skipped, so repeated tab clicks cause no
            ' layout.
            container.Visible = True


        End If

    End Sub

#End Region


    ''' <summary>
    ''' ワークページが閉じられる時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        ' Base closing runs first; then the description panel is released before the three groups
        ' are saved.
        MyBase.WorkPageClosing()

        '記述欄を遺棄
        ReleaseDescription(_descriptionPanel)

        '書込み欄データを保存
        SaveDescription(_descriptionGroupBox1, _document.LongTermEco)
        ' Saving mirrors the loading in SetData, using the same three group boxes and the same
        ' document section.
        SaveDescription(_descriptionGroupBox2, _document.LongTermEco)
        SaveDescription(_descriptionGroupBox3, _document.LongTermEco)

    End Sub
End Class
End Namespace
