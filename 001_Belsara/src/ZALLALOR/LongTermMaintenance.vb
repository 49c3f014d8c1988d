' Edits a document's long-term maintenance section in one of two layouts, chosen in RefreshPage
' from the document's timing-of-application value. The older layout is a single panel with two
' check boxes and a description panel. The newer layout is a tab control holding three sub-forms,
' one per tab. RefreshPage sets the layout flag and binds the matching work area, so it must run
' before WorkPageClosing or StorePage, which branch on that flag. In the tab layout, refresh,
' closing and saving are passed on to the form stored in each tab page's Tag.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class LongTermMaintenance
    Inherits LongTermWorkPageFormBase

    ''' <summary>
    ''' Set only in RefreshPage: True when TimingOfApplication is 4 or more (for example, 3 gives
    ''' the check-box layout and 4 gives the tab layout).
    ''' </summary>
    Private _isNewFormat As Boolean

    ''' <summary>
    ''' Raised on each tab change whose page Tag holds a LongTermWorkPageFormBase, with that form as
    ''' the argument.
    ''' </summary>
    Public Event TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase)
    ''' <summary>
    ''' Each sub-form is created on the first tab rebuild and reused afterwards, so its state
    ''' survives when the tab pages are rebuilt.
    ''' </summary>
    Protected _subFormExclusive As LongTermMaintenanceExclusive = Nothing
    Protected _subFormShared As LongTermMaintenanceShared = Nothing
    Protected _subFormRenewal As LongTermMaintenanceRenewal = Nothing
    ''' <summary>
    ''' Records the tab that was selected before the current change, so its form can be closed when
    ''' the selection moves away.
    ''' </summary>
    Protected _lastSelectedTab As TabPage = Nothing

    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '現在のフォームが扱う印刷項目を設定
        _displayItemKey = WorkPageKeys.長期_維持管理

        '説明文の処理
        InitializeLongTermForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        '新様式とOFF後の見え方を近くするための処理
        _workAreaNewPanel.Parent = _baseWorkAreaPanel
        _workAreaNewPanel.Dock = DockStyle.Fill
        'コントロールデザインの初期化
        InitializeControlDesignSettings(Me)
        InitializeControlColorSettings()

        ' Only the first display-item header label is shown on this page.
        _displayItemHeaderLabel2.Visible = False

        'タブインデックスの初期化
        InitializeTabIndex(_workAreaPanel)

        '各指摘項目に参照タグを設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' These Tag values map each description control to its description item, and the panel's
        ' Tag maps it to its group.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        'ヘルプトピック設定
        root.SetHelpTopic(Me, HelpTopicIDs.長期維持管理更新の容易性)
    End Sub

    ''' <summary>
    ''' Gives outside code access to the tab control that hosts the three sub-forms in the newer
    ''' layout.
    ''' </summary>
    Public ReadOnly Property MainTab() As TabControl
        Get
            Return Me._mainTab
        End Get
    End Property

    ''' <summary>
    ''' Wired to the MouseEnter event of each sub-form's work area in RefreshTabPages, so the panel
    ''' takes focus as soon as the pointer enters it.
    ''' </summary>
    Private Sub OnTabPageMouseEnter(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim selectedPanel As Panel = DirectCast(sender, Panel)
        selectedPanel.Focus()
    End Sub

    ''' <summary>
    ''' Handles both real tab changes and the direct call at the end of RefreshPage's tab branch;
    ''' pages whose Tag is not a work-page form are passed over without error.
    ''' </summary>
    Private Sub _mainTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainTab.SelectedIndexChanged
        '前回選択されていたセクションがある場合、退避処理を行う
        If Me._lastSelectedTab IsNot Nothing Then
            If TypeOf (Me._lastSelectedTab.Tag) Is WorkPageFormBase Then
                Dim workPageForm As WorkPageFormBase = CType(Me._lastSelectedTab.Tag, WorkPageFormBase)
                ' Closes the form that was on the tab being left, so its input is handled before
                ' another tab's form gets focus.
                workPageForm.WorkPageClosing()
            End If
        End If

        Dim selectedTabPage As TabPage = _mainTab.SelectedTab
        If selectedTabPage IsNot Nothing Then
            If TypeOf (selectedTabPage.Tag) Is LongTermWorkPageFormBase Then
                '選択されているTABページを取得
                Dim selectedDetailForm As LongTermWorkPageFormBase = CType(selectedTabPage.Tag, LongTermWorkPageFormBase)
                'TABページにフォーカスを設定
                Dim targetPanel As Panel = selectedDetailForm.WorkArea
                ' Focus is moved only when the work area has an active control; an empty result
                ' skips both the focus and the scroll step.
                Dim focusControl As Control = Me.GetFirstActiveControl(targetPanel)
                If focusControl IsNot Nothing Then
                    focusControl.Focus()
                    'スクロールを設定
                    Dim autoScrolled As Boolean = targetPanel.AutoScroll
                    ' AutoScroll is turned off and then restored to its earlier value, making the
                    ' panel recalculate its scroll state after focus has moved.
                    targetPanel.AutoScroll = False
                    targetPanel.AutoScroll = autoScrolled
                End If
                'カスタムイベントを発生
                RaiseEvent TabPageClicked(DirectCast(_mainTab.SelectedTab.Tag, LongTermWorkPageFormBase))
            End If
        End If
        '選択されたTABをワーク変数に格納
        Me._lastSelectedTab = Me._mainTab.SelectedTab
    End Sub

    '******************************************************************************
    'イベント名   : LoadイベントProcedure
    '機能     : 長期用コンテナのメニューボタンクリック前イベントを紐付けます
    '戻り値      : Nothing
    '******************************************************************************
    Private Sub LongTermWorkPageFormBase_Load( _
           ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles Me.Load

        '長期用の前処理が行われる呼び出し名で紐付ける
        Me._containerForm = DirectCast(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection( _
                                           WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)

        ' The handler is added on every Load and never removed in the shown code.
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

    '******************************************************************************
    '関数名       : InitializeControlColorSettings
    '機能         : Labelの前景色及び背景色の初期化処理（セル結合している部品のため個数が多い）を行う.
    '引数         : なし
    '戻り値       : なし
    '備考         : なし
    '******************************************************************************
    Private Sub InitializeControlColorSettings()

        ' Display-item header labels and the other header labels are passed as separate arrays, so
        ' the two groups can be coloured differently.
        Dim displayItemHeaderLabels() As Control = {Me._displayItemHeaderLabel1, Me._displayItemHeaderLabel2}
        Dim noneDisplayItemHeaderLabels() As Control = {Me._headerLabel1, Me._headerLabel2}

        Me.InitializeLongTermColorSettings(displayItemHeaderLabels, noneDisplayItemHeaderLabels)

    End Sub

    Protected Sub SetData()

        Dim longTermMaintenanceDocument As DocumentLongTermMaintenance

        ' Reads the two stored flags into the older layout's check boxes; StorePage writes them
        ' under the same keys.
        longTermMaintenanceDocument = Me._document.LongTermMaintenance

        '配管補修の措置 - ただし書き規定適用
        Me._ductCheckBox.Checked = longTermMaintenanceDocument.GetBoolValue( _
                                            DocumentLongTermMaintenanceKeys.配管補修措置_ただし書き規定適用)

        Me._otherCheckBox.Checked = longTermMaintenanceDocument.GetBoolValue( _
                                            DocumentLongTermMaintenanceKeys.その他_設計内容説明書による)

        longTermMaintenanceDocument = Nothing

        ' Fills the description controls from the same document section by the Tag keys set in the
        ' constructor.
        Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)

    End Sub

    '******************************************************************************
    'ﾒｿｯﾄﾞ名     : ResetPage
    '機能        : 画面クリア処理
    '戻り値      : Nothing
    '引数        : なし
    '備考        : なし
    '******************************************************************************
    Public Overrides Sub ResetPage()
        '基本画面クリア処理
        MyBase.ResetPage()

        'スクロールを初期化
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
    End Sub

    '******************************************************************************
    '関数名       : RefreshPage
    '機能         : 帳票作成システムの値を画面データとして格納する.
    '引数         : なし
    '戻り値       : なし
    '備考         : なし
    '******************************************************************************
    Public Overrides Sub RefreshPage()
        ' The base refresh runs first; the layout choice and panel binding follow.
        MyBase.RefreshPage()

        _isNewFormat = (Me._document.Properties.TimingOfApplication >= 4)

        'タブページ更新
        If Not _isNewFormat Then
            '作業領域が変わった場合入力項目を更新
            If Not Me._documentWorkAreaPanel.Equals(Me._workAreaPanel) Then
                ' The input-control list is rebuilt only when the bound work area changes, so
                ' repeated refreshes in the same layout reuse the existing list.
                Me._documentWorkAreaPanel = Me._workAreaPanel
                Me.InitializeInputControlsList(Me._documentWorkAreaPanel)
            End If
            Me._workAreaPanel.Visible = True
            Me._descriptionPanel.Visible = True
            Me._workAreaNewPanel.Visible = False

            '説明チェックボックス初期化
            Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)

            ' SetData runs after the older panel is made visible and bound, so the values load
            ' into the controls that are being shown.
            Me.SetData()

            'スクロールを初期化
            Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

            '説明文の処理 
            Me.ConnectDescription(Me._descriptionPanel)
        Else
            ' Same rebinding rule as the older branch, but for the tab layout's panel.
            If Not Me._documentWorkAreaPanel.Equals(Me._workAreaNewPanel) Then
                Me._documentWorkAreaPanel = Me._workAreaNewPanel
                Me.InitializeInputControlsList(Me._documentWorkAreaPanel)
            End If
            Me._workAreaPanel.Visible = False
            Me._descriptionPanel.Visible = False
            Me._workAreaNewPanel.Visible = True

            ' Tabs are rebuilt before each sub-form refreshes, so each form sits on its new page
            ' when it loads data.
            Me.RefreshTabPages()

            For Each tab As TabPage In Me._mainTab.TabPages
                If TypeOf tab.Tag Is WorkPageFormBase Then
                    Dim workPageForm As WorkPageFormBase = CType(tab.Tag, WorkPageFormBase)
                    workPageForm.RefreshPage()
                End If
            Next

            ' Runs the selection handler by hand to focus and announce the current tab. Setting
            ' _lastSelectedTab afterwards keeps the next real tab change from closing a page out
            ' of step.
            Me._mainTab_SelectedIndexChanged(Me._mainTab, New System.EventArgs)
            'ページを変更する時にどちらのページもフレームワークが同じに見えるバグが修正
            Me._lastSelectedTab = Me._mainTab.SelectedTab
        End If
    End Sub


    '******************************************************************************
    'ﾒｿｯﾄﾞ名      : WorkPageClosing
    'ﾒｿｯﾄﾞ機能説明: ページクローズ時の処理を実行します.
    '戻り値       : Nothing
    '備考         : なし.
    '******************************************************************************
    Public Overrides Sub WorkPageClosing()
        ' In the older layout, description handlers are released before the description is saved.
        ' In the tab layout, each tab's form gets its own closing call.
        MyBase.WorkPageClosing()
        If Not _isNewFormat Then
            Me.ReleaseDescription(Me._descriptionPanel)
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)
        Else
            'すべてのTABページに対して処理を行う
            For Each tab As TabPage In Me._mainTab.TabPages
                'DetailFormを取得し、ページクローズ処理を実行
                If TypeOf tab.Tag Is WorkPageFormBase Then
                    Dim workPageForm As WorkPageFormBase = CType(tab.Tag, WorkPageFormBase)
                    workPageForm.WorkPageClosing()
                End If
            Next
        End If

    End Sub

    '******************************************************************************
    'ﾒｿｯﾄﾞ名     : StorePage
    'ﾒｿｯﾄﾞ機能説明: 画面データを保存します.
    '戻り値      : Nothing
    '経過        : 14/08　不要なTABページの操作処理を削除
    '******************************************************************************
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        Dim longTermMaintenanceDocument As DocumentLongTermMaintenance
        If Not _isNewFormat Then
            longTermMaintenanceDocument = Me._document.LongTermMaintenance
            ' Clearing first means an unchecked box leaves its key missing rather than False. Only
            ' checked boxes write the string "True", which the GetBoolValue calls in SetData read
            ' back.
            longTermMaintenanceDocument.Clear()

            If Me._ductCheckBox.Checked Then
                longTermMaintenanceDocument.SetValue(DocumentLongTermMaintenanceKeys.配管補修措置_ただし書き規定適用, "True")
            End If
            If Me._otherCheckBox.Checked Then
                longTermMaintenanceDocument.SetValue(DocumentLongTermMaintenanceKeys.その他_設計内容説明書による, "True")
            End If

            longTermMaintenanceDocument = Nothing
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)
        Else
            'すべてのTABページに対して処理を行う
            Me._document.LongTermMaintenance.Clear()
            For Each tab As TabPage In Me._mainTab.TabPages
                'DetailFormを取得し、保存処理を実行
                If TypeOf tab.Tag Is LongTermWorkPageFormBase Then
                    Dim workPageForm As LongTermWorkPageFormBase = CType(tab.Tag, LongTermWorkPageFormBase)
                    ' Each tab's form saves its own part; pages whose Tag is not a
                    ' LongTermWorkPageFormBase are skipped.
                    workPageForm.StorePage()
                End If
            Next
        End If
    End Sub

    '******************************************************************************
    'Procedure   : RefreshTabPages
    '機能        : タブページを再構成します.
    '戻り値      : なし
    '引数        : なし
    '備考        : なし
    '******************************************************************************
    Private Sub RefreshTabPages()
        '一旦クリア
        Dim tabPageCollection As TabControl.TabPageCollection = Me._mainTab.TabPages
        ' Old pages are copied into a list before Clear, so they can still be disposed after the
        ' sub-form work areas have been moved off them.
        Dim oldTabPages As New System.Collections.Generic.List(Of TabPage)
        For Each oldTabPage As TabPage In tabPageCollection
            oldTabPages.Add(oldTabPage)
        Next
        tabPageCollection.Clear()
        '専用排水管
        tabPageCollection.Add("維持管理（専用配管）")
        If Me._subFormExclusive Is Nothing Then
            Me._subFormExclusive = New LongTermMaintenanceExclusive(Me._root, WorkPageContainerKeys.None, Me)
        End If
        ' Index 0 is the page just added, because the collection was emptied above; indexes 1 and
        ' 2 below follow the same order of Add calls.
        Me._subFormExclusive.BaseWorkArea.Parent = tabPageCollection(0)
        Me._subFormExclusive.BaseWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me._subFormExclusive.BaseWorkArea.Visible = True

        ' The Tag links the page to its sub-form; the selection, refresh, closing and store code
        ' all find the form through it.
        tabPageCollection(0).Tag = Me._subFormExclusive
        ' Removing the handler before adding it keeps exactly one subscription across repeated
        ' rebuilds of the same sub-form.
        RemoveHandler Me._subFormExclusive.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        AddHandler Me._subFormExclusive.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter

        '共同排水管
        tabPageCollection.Add("維持管理（共用配管）")
        If Me._subFormShared Is Nothing Then
            ' Created with the None container key and this page as its owner, as for the other two
            ' sub-forms.
            Me._subFormShared = New LongTermMaintenanceShared(Me._root, WorkPageContainerKeys.None, Me)

        End If
        Me._subFormShared.BaseWorkArea.Parent = tabPageCollection(1)
        Me._subFormShared.BaseWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me._subFormShared.BaseWorkArea.Visible = True
        tabPageCollection(1).Tag = Me._subFormShared
        RemoveHandler Me._subFormShared.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        AddHandler Me._subFormShared.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        '共同排水管
        tabPageCollection.Add("更新対策（共用排水管）")
        If Me._subFormRenewal Is Nothing Then
            Me._subFormRenewal = New LongTermMaintenanceRenewal(Me._root, WorkPageContainerKeys.None, Me)
        End If
        Me._subFormRenewal.BaseWorkArea.Parent = tabPageCollection(2)
        Me._subFormRenewal.BaseWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me._subFormRenewal.BaseWorkArea.Visible = True
        tabPageCollection(2).Tag = Me._subFormRenewal
        RemoveHandler Me._subFormRenewal.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        AddHandler Me._subFormRenewal.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
        ' The sub-form work areas now sit on the new pages, so the old pages can be released.
        For Each oldTabPage As TabPage In oldTabPages
            ' Disposal comes last, after every sub-form work area has been given a new parent, so
            ' the work areas are no longer children of the pages being disposed.
            oldTabPage.Dispose()
        Next
        tabPageCollection = Nothing
    End Sub

End Class
End Namespace
