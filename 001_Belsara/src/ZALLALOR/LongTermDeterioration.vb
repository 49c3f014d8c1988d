' Builds the long-term deterioration work page as a tab control with one tab per structure type,
' read from the document's application building data. Each tab hosts the work area panel of a
' cached reinforced, steel or wooden sub-form. RefreshPage rebuilds the tabs, refreshes each
' hosted sub-form and then replays the tab selection logic. WorkPageClosing and StorePage pass the
' same call down to the hosted sub-forms. The description panel is used only while
' TimingOfApplication is below 4, and that flag is fixed at each RefreshPage, so RefreshPage must
' run before the other two.
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.CommandObjects

Namespace ZALLALOR
''' <summary>
''' Each sub-form is built with Me as its owner, and its panel is reparented into a tab page whose
''' Tag keeps the sub-form object for later calls.
''' </summary>
Public Class LongTermDeterioration
    Inherits LongTermWorkPageFormBase

    'フォームでのタブページクリック通知イベント
    Public Event TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase)

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
        '設計上呼ばれることのないコンストラクタ。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root"></param>
    ''' <param name="containerKeyValue"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)

        ' The base constructor runs before InitializeComponent, so base-level setup cannot rely on
        ' this form's designer controls.
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The key is set before InitializeLongTermForm runs, so it is in place when the shared
        ' long-term initialisation happens.
        _displayItemKey = WorkPageKeys.長期_構造躯体等劣化

        '長期の標準フォームの初期化
        '共通コントロール初期化
        '先にMyBaseの中のフォーム基本設定初期化処理が動くことに注意
        InitializeLongTermForm("", _workAreaPanel)

        'フォーム内コントロール初期設定
        'フォームコントロールのコンテキストメニュー初期化
        InitializeControlDesignSettings(Me)

        '----------------------------------------------
        'コントロールへのコマンド設定
        '----------------------------------------------
        '建物構造未選択時のメッセージ
        Me._nonConstructionTypeMessageLinkLabel.Tag = _root.Commands.Application_Building

        '記載図書グループコマンド
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        '記載図書関連コマンドの初期化
        '-仕様書
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        '-平面図
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        '-矩計図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.矩計図
        '-構造図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.構造図
        '-その他
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        ' These tags are what the description panel carries when RefreshPage, WorkPageClosing and
        ' StorePage hand it to LoadDescription, ReleaseDescription and SaveDescription.
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        'ヘルプコードの設定
        root.SetHelpTopic(Me, HelpTopicIDs.長期構造躯体等の劣化対策)

    End Sub

    ''' <summary>
    ''' タブコントロールプロパティ 公開用
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public ReadOnly Property MainTab() As TabControl
        Get
            ' Callers get the live tab control, so they see the pages as rebuilt by the latest
            ' RefreshTabPages.
            Return _mainTab
        End Get
    End Property

    ''' <summary>
    ''' タブページのマウスエンターイベント
    ''' </summary>
    Private Sub OnTabPageMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        '現在のパネルにフォーカスをセットする
        CType(sender, Panel).Focus()
    End Sub

    ''' <summary>
    ''' タブページ選択イベント
    ''' </summary>
    Private Sub _mainTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mainTab.SelectedIndexChanged


        ' This ends up holding the page that is now selected, not the one being left; the page
        ' being left is _lastSelectedTab.
        Dim beforeSelectedPage As TabPage
        If (Not _lastSelectedTab Is Nothing) Then

            ' The page being left gets WorkPageClosing before focus moves, so its sub-form
            ' finishes its closing step first.
            If (TypeOf (_lastSelectedTab.Tag) Is WorkPageFormBase) Then
                Dim selectedChildForm As WorkPageFormBase = _lastSelectedTab.Tag
                'タブ切り替え経過処理
                selectedChildForm.WorkPageClosing()
            End If
        End If
        beforeSelectedPage = _mainTab.SelectedTab

        If Not _lastSelectedTab Is Nothing Then
            ' When leaving a reinforced-concrete tab, its CoveringWindow is closed so it does not
            ' stay open over another structure's page.
            If Not _lastSelectedTab.Tag Is Nothing AndAlso TypeOf _lastSelectedTab.Tag Is LongTermDeteriorationReinforce Then
                Dim forReinforce As LongTermDeteriorationReinforce = _lastSelectedTab.Tag
                If Not forReinforce.CoveringWindow Is Nothing Then
                    forReinforce.CoveringWindow.Close()
                End If
            End If
        End If

        ' The placeholder page created when no structure is chosen has no Tag, so it gets no focus
        ' handling and no TabPageClicked event.
        If Not beforeSelectedPage Is Nothing AndAlso TypeOf beforeSelectedPage.Tag Is LongTermWorkPageFormBase Then

            Dim selectedChildForm As LongTermWorkPageFormBase = beforeSelectedPage.Tag
            Dim workArea As Panel = selectedChildForm.WorkArea
            Dim firstControl As Control = GetFirstActiveControl(workArea)
            '初期フォーカスをセットする
            If Not firstControl Is Nothing Then
                ' Focusing the first active control of the new sub-form's work area gives each
                ' newly shown tab a defined starting control.
                firstControl.Focus()
                ' AutoScroll is turned off and back to its saved value, so the setting ends
                ' unchanged while the panel reapplies it after the focus change.
                Dim orgAutoScroll As Boolean = workArea.AutoScroll
                workArea.AutoScroll = False
                workArea.AutoScroll = orgAutoScroll
            End If

            'ここでタブが選択されたことを通知
            RaiseEvent TabPageClicked(CType(_mainTab.SelectedTab.Tag, LongTermWorkPageFormBase))
        End If
        ' The current tab is remembered so the next change can close it; RefreshPage also relies
        ' on this when it replays the handler.
        _lastSelectedTab = _mainTab.SelectedTab


    End Sub

    ''' <summary>
    ''' 構造対象外メッセージのリンクをクリックします。
    ''' </summary>
    Private Sub _nonConstructionTypeMessageLinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nonConstructionTypeMessageLinkLabel.LinkClicked

        ' The Tag is the application-building command set in the constructor; clicking the link
        ' runs it, leading the user to where the building structure is chosen.
        If Not _nonConstructionTypeMessageLinkLabel.Tag Is Nothing AndAlso TypeOf (_nonConstructionTypeMessageLinkLabel.Tag) Is Command Then
            Dim cmd As Command = _nonConstructionTypeMessageLinkLabel.Tag
            cmd.Click()
        End If

    End Sub

    ''' <summary>
    ''' The cast to LongTermContainer throws if the long-term container form is of another type, and
    ''' the lookup needs an active document.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '標準コンテナの長期選択時のイベントを受け取る
        _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm
        AddHandler CType(_containerForm, LongTermContainer).BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

    End Sub

    ''' <summary>
    ''' This flag is set in RefreshPage and read again by WorkPageClosing and StorePage, so all
    ''' three agree on whether the description panel is in use.
    ''' </summary>
    Private _isNewFormat As Boolean

    '建物の構造によって動的にタブページを生成する処理
    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        ' For example, TimingOfApplication 3 keeps the description panel shown and loaded, while 4
        ' or more hides it.
        _isNewFormat = _document.Properties.TimingOfApplication >= 4

        RefreshTabPages()

        Dim tp As TabPage

        ' Only sub-forms that are in the rebuilt tabs are refreshed; a cached sub-form whose
        ' structure was dropped keeps its last state.
        For Each tp In _mainTab.TabPages
            If TypeOf tp.Tag Is WorkPageFormBase Then
                Dim wp As WorkPageFormBase = CType(tp.Tag, WorkPageFormBase)
                wp.RefreshPage()
            End If
        Next

        '初期化時に最後に選択されていたタブの動作を処理する
        _mainTab_SelectedIndexChanged(_mainTab, New EventArgs)
        _lastSelectedTab = _mainTab.SelectedTab

        If _isNewFormat Then
            _descriptionPanel.Visible = False
        Else
            '記載図書の設定
            _descriptionPanel.Visible = True
            ' ConnectDescription runs after LoadDescription, so it attaches to controls that
            ' already hold the document values.
            LoadDescription(_descriptionPanel, _document.LongTermDeterioration)
            ConnectDescription(_descriptionPanel)
        End If

    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        'タブの閉じる処理をコール
        Dim tp As TabPage
        ' Every hosted sub-form is closed, not just the visible one, because each tab may hold
        ' edits.
        For Each tp In _mainTab.TabPages
            If TypeOf tp.Tag Is WorkPageFormBase Then
                Dim wp As WorkPageFormBase = CType(tp.Tag, WorkPageFormBase)
                wp.WorkPageClosing()
            End If
        Next

        If Not _isNewFormat Then
            '記載図書の設定
            ReleaseDescription(_descriptionPanel)
        End If

    End Sub

    ''' <summary>
    ''' Storing goes base first, then each tab's sub-form, then the description panel, all into the
    ''' same document.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        'タブの記憶処理をコール
        Dim tp As TabPage
        For Each tp In _mainTab.TabPages
            If TypeOf tp.Tag Is LongTermWorkPageFormBase Then
                Dim wp As LongTermWorkPageFormBase = CType(tp.Tag, LongTermWorkPageFormBase)
                wp.StorePage()
            End If
        Next

        If Not _isNewFormat Then
            '記載図書の設定
            SaveDescription(_descriptionPanel, _document.LongTermDeterioration)
        End If

    End Sub

    '設計上木造の選択はできないので初期化時には生成しないこととした

    Protected _subFormReinforce As LongTermDeteriorationReinforce = Nothing
    ''' <summary>
    ''' The sub-forms are created lazily by RefreshTabPages and then reused, so values entered on a
    ''' tab survive a structure change and a later return.
    ''' </summary>
    Protected _subFormSteel As LongTermDeteriorationSteel = Nothing
    Protected _subFormWooden As LongTermDeteriorationWooden = Nothing
    ''' <summary>
    ''' This is the tab that was selected before the last change; WorkPageClosing and the
    ''' CoveringWindow check in the selection handler act on it.
    ''' </summary>
    Protected _lastSelectedTab As TabPage = Nothing

    Private Sub RefreshTabPages()
        '建物の構造による選択対象タブページ群を生成し登録する

        Dim ctKeys As New List(Of ConstructionTypeKeys)

        '構造は単一選択なので順次追加する
        'まだ本での選択が許可されていない木造も入れる
        '建物の構造
        With _document.ApplicationBuilding

            ' The structure code maps 4, 5 and 8 to 鉄筋, 6 and 7 to 鉄骨, and 1 to 3 to 木造; any other
            ' non-zero code adds no tab.
            Dim ct As ConstructionTypeKeys = ConstructionTypeKeys.None
            Dim tv As Integer = 0

            'タブ型の処理
            tv = .GetIntValue(DocumentApplicationBuildingKeys.構造)
            If tv <> 0 Then

                ct = ConstructionTypeKeys.None
                Select Case tv
                    Case 4, 5, 8
                        ct = ConstructionTypeKeys.鉄筋
                    Case 6, 7
                        ct = ConstructionTypeKeys.鉄骨
                    Case 1, 2, 3
                        ct = ConstructionTypeKeys.木造
                End Select
                If ct <> ConstructionTypeKeys.None Then
                    ' A 鉄筋 main structure always brings a 鉄骨 tab as well. For example, code 5
                    ' gives [鉄筋, 鉄骨].
                    ctKeys.Add(ct)

                    '建物の構造が鉄筋の場合には鉄骨も追加する
                    If ct = ConstructionTypeKeys.鉄筋 Then
                        ctKeys.Add(ConstructionTypeKeys.鉄骨)
                    End If
                End If

            End If

            ''部分型の処理
            tv = .GetIntValue(DocumentApplicationBuildingKeys.一部)
            If tv <> 0 Then

                Dim etp As ConstructionTypeKeys = ConstructionTypeKeys.None
                Select Case tv
                    Case 4, 5, 8
                        etp = ConstructionTypeKeys.鉄筋
                    Case 6, 7
                        etp = ConstructionTypeKeys.鉄骨
                    Case 1, 2, 3
                        etp = ConstructionTypeKeys.木造
                End Select
                ' The partial structure adds a tab only if its type is not already listed. With
                ' main 5 and partial 6, the 鉄骨 tab from the main structure is not repeated; with
                ' main 0 and partial 2, only 木造 is listed.
                If etp <> ConstructionTypeKeys.None And Not ctKeys.Contains(etp) Then
                    ctKeys.Add(etp)
                End If

            End If
        End With

        With _mainTab.TabPages
            Dim oldTabPages As New List(Of TabPage)
            ' The old pages are copied before Clear so they can still be checked and disposed
            ' after they leave the collection.
            For Each oldTabPage As TabPage In _mainTab.TabPages
                oldTabPages.Add(oldTabPage)
            Next

            '一度タブページを全て削除する
            .Clear()

            Dim newTp As TabPage
            Dim ctKey As ConstructionTypeKeys
            For Each ctKey In ctKeys
                ' The tab text comes from the fixed ConstructionTypes collection, except that 木造
                ' is given fixed text.
                Dim tbName As String = CType(Belsara.FixedDataObjects.FixedDatas.ConstructionTypes, FixedKeyCollectionBase(Of ConstructionTypes, ConstructionTypeKeys, DataFixedKeyObjectItem(Of ConstructionTypes, ConstructionTypeKeys)))(ctKey).Text
                If ctKey = ConstructionTypeKeys.木造 Then
                    tbName = "木造"
                End If
                ' The tab name is the enum's integer as text, and the same string is used to fetch
                ' the new page back.
                .Add(CInt(ctKey).ToString, tbName)
                newTp = .Item(CInt(ctKey).ToString)

                Dim subForm As LongTermWorkPageFormBase = Nothing
                Dim subFormWorkArea As Panel = Nothing
                '生成したタブに新しいフォームをセットする
                '既にフォームが生成されていた場合には持ってくる
                Select Case ctKey
                    Case ConstructionTypeKeys.鉄筋
                        ' A sub-form is created only the first time its structure appears, with no
                        ' container key and Me as owner.
                        If _subFormReinforce Is Nothing Then _subFormReinforce = New LongTermDeteriorationReinforce(_root, WorkPageContainerKeys.None, Me)
                        subForm = _subFormReinforce
                        subFormWorkArea = _subFormReinforce.BaseWorkArea
                    Case ConstructionTypeKeys.鉄骨
                        If _subFormSteel Is Nothing Then _subFormSteel = New LongTermDeteriorationSteel(_root, WorkPageContainerKeys.None, Me)
                        subForm = _subFormSteel
                        subFormWorkArea = _subFormSteel.BaseWorkArea
                    Case ConstructionTypeKeys.木造
                        If _subFormWooden Is Nothing Then _subFormWooden = New LongTermDeteriorationWooden(_root, WorkPageContainerKeys.None, Me)
                        subForm = _subFormWooden
                        subFormWorkArea = _subFormWooden.BaseWorkArea
                End Select

                If Not subFormWorkArea Is Nothing Then
                    ' Reparenting moves the cached work area out of whatever old page held it, so
                    ' that page can become empty.
                    subFormWorkArea.Parent = newTp
                    subFormWorkArea.Dock = DockStyle.Fill
                    subFormWorkArea.Visible = True
                    newTp.Tag = subForm
                    ' Removing the handler before adding it keeps repeated refreshes from stacking
                    ' duplicate MouseEnter handlers on the same work area.
                    RemoveHandler subForm.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
                    AddHandler subForm.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
                End If
            Next

            ' With neither structure code set, one unnamed placeholder tab is shown that holds the
            ' link label to the structure setting.
            If .Count = 0 Then
                'タブが1つも無い場合
                Dim noStructTp As New TabPage("建物構造未選択")
                .Add(noStructTp)
                _nonConstructionTypeMessageLinkLabel.Parent = noStructTp
                _nonConstructionTypeMessageLinkLabel.Location = New Point(13, 10)
                _nonConstructionTypeMessageLinkLabel.Visible = True
            Else
                'メッセージラベルを非表示にする
                _nonConstructionTypeMessageLinkLabel.Visible = False
            End If
            ' Old pages left empty are released. A page that still holds the link label or the
            ' work area of a sub-form whose structure was not chosen again is kept.
            For Each oldTabPage As TabPage In oldTabPages
                ' Only pages left with no controls are disposed, which includes the old
                ' placeholder once the link label has moved away.
                If oldTabPage.Controls.Count = 0 Then oldTabPage.Dispose()
            Next
        End With
    End Sub

End Class
End Namespace
