' Edits the long-term energy-saving part of the document in one of two layouts, chosen on each
' refresh by the document's timing of application. The old layout is a single panel with one
' checkbox, which SetData reads and StorePage writes back. The new layout is a tab control with
' two tabs, each hosting a sub form (thermal performance and primary energy) that is created once
' and reattached by RefreshTabPages. RefreshPage, WorkPageClosing and StorePage pass their work on
' to the sub form kept in each tab's Tag. Switching tabs closes the previously selected sub form
' before focusing the next one. RefreshPage sets _isNewFormat, which WorkPageClosing and StorePage
' both depend on, so it has to run first.
Imports GrapeCity.Win.ElTabelleSheet.v41
Imports Belsara.ElTabelle
Imports Belsara.BaseCollections
Imports Belsara.CodeBank
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.ApplicationObjects
Imports Belsara.CalculationObjects
Imports Belsara.ElTabelleKeysBaseCollections
Imports Belsara.WinSoft


Namespace ZALLALOR
Public Class LongTermEco
    Inherits LongTermWorkPageFormBase

    '型定義****************************************************************************
    '*サブフォーム
    Protected _subFormThermal As LongTermEcoThermal = Nothing
    ''' <summary>
    ''' Both sub forms stay Nothing until the first new-format refresh; after that the same
    ''' instances are reused, so rebuilding the tabs does not recreate them.
    ''' </summary>
    Protected _subFormPrimaryEnergy As LongTermEcoPrimaryEnergy = Nothing


    '入力コントロールの型定義
    Private _isNewFormat As Boolean 'True:新様式(U表示)


#Region "タブ構成関連"

    '新形式のタブページのイベント定義-------------------------------------
    '****
    '内容：タブページがクリックされた時発生するイベント
    Public Event TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase)

    '****
    '内容：タブページの最後に選択している
    Protected _lastSelectedTab As TabPage = Nothing

#End Region

    '****************************************************************************
#Region "コンストラクタ等"

    '****
    '内容：コンストラクタ
    Public Sub New()
        InitializeComponent()
    End Sub

    '****
    '内容：コンストラクタ
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ' The key must be set before the next call, because the note text is looked up through it.
        _displayItemKey = WorkPageKeys.長期_省エネ

        InitializeLongTermForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)


        '新用紙関連
        _workAreaNewPanel.Parent = _baseWorkAreaPanel
        ' The new-format panel fills the same base area as the old panel; RefreshPage makes
        ' exactly one of the two visible.
        _workAreaNewPanel.Dock = DockStyle.Fill

        InitializeControlDesignSettings(Me)
        InitializeControlColorSettings()

        '省エネルギーの後半についてもERIがアップするとコメント
        _displayItemHeaderLabel2.Visible = False

        InitializeTabIndex(_workAreaPanel)

        root.SetHelpTopic(Me, HelpTopicIDs.長期省エネルギー対策)
    End Sub


#End Region

#Region "タブ構成関連"

    Public ReadOnly Property MainTab() As TabControl
        Get
            Return _mainTab
        End Get
    End Property

    ''' <summary>
    ''' Handles only the sub forms' work areas, which are Panels, so the cast holds; moving the
    ''' pointer over one gives it keyboard focus.
    ''' </summary>
    Private Sub OnTabPageMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Call DirectCast(sender, Panel).Focus()
    End Sub


    '****
    '内容：タブ選択インデックス変換イベント
    Private Sub _mainTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainTab.SelectedIndexChanged

        '1) 終了ルーチンを実施する
        '   →　WorkPageClosingメソッドを呼びだす
        If (_lastSelectedTab IsNot Nothing) AndAlso (TypeOf _lastSelectedTab.Tag Is WorkPageFormBase) Then
            ' On the first selection _lastSelectedTab is Nothing, so there is nothing to close.
            Dim lastWorkPageForm As WorkPageFormBase = DirectCast(_lastSelectedTab.Tag, WorkPageFormBase)
            Call lastWorkPageForm.WorkPageClosing()
        End If


        Dim selectedTab As TabPage = _mainTab.SelectedTab
        If (selectedTab IsNot Nothing) AndAlso (TypeOf selectedTab.Tag Is LongTermWorkPageFormBase) Then

            '2)選択されたタブのテーブルレイアウトパネル内で最初ににフォーカスを持つコントロールを探す
            Dim targetWorkArea As Panel = DirectCast(selectedTab.Tag, LongTermWorkPageFormBase).WorkArea
            ' Works only inside the selected sub form's work area, so focus never lands on a
            ' control of another tab.
            Dim firstControl As Control = GetFirstActiveControl(targetWorkArea)

            If (firstControl IsNot Nothing) Then
                '3) 見つかったコントロールにフォーカスをセットする
                firstControl.Focus()

                Dim bScroll As Boolean

                ' Setting AutoScroll off and then back to its previous value makes the work area
                ' recompute its scroll state after the focus change.
                bScroll = targetWorkArea.AutoScroll
                targetWorkArea.AutoScroll = False
                targetWorkArea.AutoScroll = bScroll
            End If

            ' Raised only when the selected tab holds a long-term sub form; a change that leaves
            ' no tab selected raises nothing.
            RaiseEvent TabPageClicked(DirectCast(_mainTab.SelectedTab.Tag, LongTermWorkPageFormBase))

        End If

        '4) 終了ルーチンを実行したタブページ情報としてフォームの情報を保持する
        _lastSelectedTab = _mainTab.SelectedTab


    End Sub

#End Region


#Region "LongTermForm overrides"
    ''' <summary>
    ''' The handler is attached on every Load of this form.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '長期コンテナーのインスタンスを取得する
        _containerForm = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)

        'メニューボタンのクリックイベントの動作を登録されたコマンドに変更登録する
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub


    Private Sub InitializeControlColorSettings()
        InitializeLongTermColorSettings(New Control() {_displayItemHeaderLabel1, _
            _displayItemHeaderLabel2}, Nothing)
    End Sub

    '****
    '内容：情報セット処理
    Protected Sub SetData()
        ' Only the one checkbox key is read here; in the old format it is the whole of the page's
        ' data.
        Dim docLongTermEco As DocumentLongTermEco = _document.LongTermEco

        '設計内容説明書による
        _designContentManualCheckBox.Checked = docLongTermEco.GetBoolValue(DocumentLongTermEcoKeys.設計内容説明書による)
    End Sub

    ''' <summary>
    ''' ページデータをリセットする
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        '強制的に画面の最上部へ移動する
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
    End Sub

    '****
    '内容：ページセット処理
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        ' For example, a document whose timing of application is _2009基準 or any later key gets the
        ' tabbed layout, and an earlier one gets the single checkbox panel.
        _isNewFormat = _document.Properties.TimingOfApplication >= TimingOfApplicationKeys._2009基準

        If _isNewFormat = False Then
            ' The input control list is rebuilt only when the active panel actually changes, such
            ' as after the timing of application is switched, so repeated refreshes in the same
            ' format skip that work.
            If _documentWorkAreaPanel.Equals(_workAreaPanel) = False Then
                '新予定建物が操作されたなら
                _documentWorkAreaPanel = _workAreaPanel
                InitializeInputControlsList(_documentWorkAreaPanel)
            End If
            _workAreaPanel.Visible = True
            _workAreaNewPanel.Visible = False
            SetData()
            '強制的に画面の最上部へ移動する
            _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

        Else
            If _documentWorkAreaPanel.Equals(_workAreaNewPanel) = False Then
                '新予定建物が操作されたなら
                _documentWorkAreaPanel = _workAreaNewPanel
                InitializeInputControlsList(_documentWorkAreaPanel)
            End If
            _workAreaPanel.Visible = False
            _workAreaNewPanel.Visible = True

            'タブの選択リフレッシュ
            RefreshTabPages()

            '詳細フォームの初期処理
            Dim tabPage As TabPage
            ' This loop runs after RefreshTabPages, so each Tag already points to the current sub
            ' form.
            For Each tabPage In _mainTab.TabPages
                If TypeOf tabPage.Tag Is WorkPageFormBase Then
                    Dim workPageForm As WorkPageFormBase = DirectCast(tabPage.Tag, WorkPageFormBase)
                    Call workPageForm.RefreshPage()
                End If
            Next

            '初期処理としてタブ選択インデックス変換イベントを直接呼ぶ
            Call _mainTab_SelectedIndexChanged(_mainTab, New System.EventArgs())

            _lastSelectedTab = _mainTab.SelectedTab
        End If


    End Sub

    '****
    '内容：クローズ処理
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ' Relies on the format chosen by the last RefreshPage; in the old format there are no sub
        ' forms to close.
        If _isNewFormat = True Then
            '詳細フォームの終了処理
            Dim tabPage As TabPage
            For Each tabPage In _mainTab.TabPages
                If TypeOf tabPage.Tag Is WorkPageFormBase Then
                    Dim workPageForm As WorkPageFormBase = DirectCast(tabPage.Tag, WorkPageFormBase)
                    Call workPageForm.WorkPageClosing()
                End If
            Next
        End If


    End Sub

    '****
    '内容：ストア処理
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        If _isNewFormat = False Then
            With _document.LongTermEco
                ' Clearing first means an unchecked box leaves the key absent rather than storing
                ' a false value.
                .Clear()
                '設計内容説明書による
                If _designContentManualCheckBox.Checked = True Then
                    .SetValue(DocumentLongTermEcoKeys.設計内容説明書による, "True")
                End If
            End With
        Else

            'すべてクリアーしてから値を入力
            _document.LongTermEco.Clear()
            Dim tabPage As TabPage
            For Each tabPage In _mainTab.TabPages
                If TypeOf tabPage.Tag Is LongTermWorkPageFormBase Then
                    Dim workPageForm As LongTermWorkPageFormBase = DirectCast(tabPage.Tag, LongTermWorkPageFormBase)
                    Call workPageForm.StorePage()
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' タブを再セットする
    ''' </summary>
    Private Sub RefreshTabPages()
        ' The old pages are copied out before Clear and disposed only at the end, once the sub
        ' form work areas have moved to the new pages; disposing them earlier would also dispose
        ' those work areas as their child controls.
        Dim tabPageCollection As TabControl.TabPageCollection = _mainTab.TabPages
        Dim oldTabPages As New List(Of TabPage)
        For Each oldTabPage As TabPage In tabPageCollection
            oldTabPages.Add(oldTabPage)
        Next

        '2)タブコレクションをクリア
        tabPageCollection.Clear()

        'タブの構成をセット
        tabPageCollection.Add("断熱性能等級")


        '最初の一枚だけを作成する
        If _subFormThermal Is Nothing Then
            _subFormThermal = New LongTermEcoThermal(_root, WorkPageContainerKeys.None, Me)
        End If

        ' Index 0 is the tab just added, because the collection was emptied above.
        _subFormThermal.BaseWorkArea.Parent = tabPageCollection.Item(0)
        _subFormThermal.BaseWorkArea.Dock = DockStyle.Fill
        _subFormThermal.BaseWorkArea.Visible = True
        tabPageCollection.Item(0).Tag = _subFormThermal
        ' Removing the handler before adding it keeps exactly one handler attached however many
        ' times the tabs are rebuilt.
        RemoveHandler _subFormThermal.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        AddHandler _subFormThermal.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter

        tabPageCollection.Add("一次エネルギー消費量等級")
        '最初の一枚だけを作成する
        If _subFormPrimaryEnergy Is Nothing Then
            _subFormPrimaryEnergy = New LongTermEcoPrimaryEnergy(_root, WorkPageContainerKeys.None, Me)
        End If

        ' Index 1 is the second tab, added just above.
        _subFormPrimaryEnergy.BaseWorkArea.Parent = tabPageCollection.Item(1)
        _subFormPrimaryEnergy.BaseWorkArea.Dock = DockStyle.Fill
        _subFormPrimaryEnergy.BaseWorkArea.Visible = True
        tabPageCollection.Item(1).Tag = _subFormPrimaryEnergy
        RemoveHandler _subFormPrimaryEnergy.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        AddHandler _subFormPrimaryEnergy.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        ' The sub form work areas now sit on the new pages, so the old pages can be released.
        For Each oldTabPage As TabPage In oldTabPages
            ' At this point no old page still holds a sub form work area.
            oldTabPage.Dispose()
        Next
    End Sub

#End Region
End Class
End Namespace
