' Presents a work page whose tabs are rebuilt from the document's 構造 and 一部 values, with one tab
' for each distinct construction type. The sub-forms BuildingDeteriorationReinforce,
' BuildingDeteriorationSteel and BuildingDeteriorationWooden are created once and kept. On every
' rebuild, each sub-form's BaseWorkArea panel is moved into its tab, and the tab's Tag points back
' at the sub-form. RefreshPage, WorkPageClosing and StorePage reach the sub-forms through those
' Tags. If no type can be derived, a single tab instead shows a link label that runs the building
' application command.
Imports Belsara.Utilitys
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.CommandObjects

Namespace ZALLALOR
Public Class BuildingDeterioration
    Inherits BuildingWorkPageFormBase

#Region "イベント"

    ''' <summary>
    ''' Raised on a tab change with the newly selected tab's sub-form, but only when its Tag is a
    ''' BuildingWorkPageFormBase.
    ''' </summary>
    Public Event TabPageClicked(ByVal selectedDetailForm As BuildingWorkPageFormBase)

#End Region

#Region "メンバ"

    ''' <summary>
    ''' Created lazily in RefreshTabPages and reused afterwards, so each sub-form and its controls
    ''' outlive every tab rebuild.
    ''' </summary>
    Protected _subFormReinforce As BuildingDeteriorationReinforce = Nothing
    Protected _subFormSteel As BuildingDeteriorationSteel = Nothing
    Protected _subFormWooden As BuildingDeteriorationWooden = Nothing
    ''' <summary>
    ''' Selection before the current change; the selection handler uses it to close the sub-form
    ''' being left.
    ''' </summary>
    Protected _lastSelectedTab As TabPage = Nothing

#End Region

#Region "構築・消滅"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します
    End Sub
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        '左側申請書部分描写
        InitializeBuildingForm("", _workAreaPanel)

        Me.InitializeControlDesignSettings(Me)

        '非建築物構造設定時に申請書の作成のリンクを押せるようにするため
        Me._nonConstructionTypeMessageLinkLabel.Tag = Me._root.Commands.Application_Building

        root.SetHelpTopic(Me, HelpTopicIDs.劣化の軽減)
    End Sub
#End Region

#Region "プロパティ"

    ''' <summary>
    ''' メインタブコントロール
    ''' </summary>
    Public ReadOnly Property MainTab() As TabControl
        Get
            Return Me._mainTab
        End Get
    End Property

#End Region

#Region "ルーチン"

    ''' <summary>
    ''' Order matters here: the tabs must exist before their sub-forms are refreshed. The selection
    ''' handler is then called directly so focus, scroll reset and TabPageClicked happen even when
    ''' the selected index did not change.
    ''' </summary>
    Public Overrides Sub RefreshPage()

        Call MyBase.RefreshPage()

        Call RefreshTabPages()

        Dim tabPage As TabPage
        Dim workPageFormBase As WorkPageFormBase

        For Each tabPage In Me._mainTab.TabPages
            If TypeOf tabPage.Tag Is WorkPageFormBase Then
                workPageFormBase = CType(tabPage.Tag, WorkPageFormBase)
                workPageFormBase.RefreshPage()
            End If
        Next

        Me._mainTab_SelectedIndexChanged(Me._mainTab, New System.EventArgs)

        Me._lastSelectedTab = Me._mainTab.SelectedTab


    End Sub

    ''' <summary>
    ''' Closes every tab's sub-form, not only the selected one.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()

        Call MyBase.WorkPageClosing()

        Dim tabPage As TabPage
        Dim workPageFormBase As WorkPageFormBase

        For Each tabPage In Me._mainTab.TabPages
            If TypeOf tabPage.Tag Is WorkPageFormBase Then
                workPageFormBase = CType(tabPage.Tag, WorkPageFormBase)
                workPageFormBase.WorkPageClosing()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only tabs tagged with a BuildingWorkPageFormBase are stored; the untagged no-structure tab
    ''' is skipped.
    ''' </summary>
    Public Overrides Sub StorePage()

        Call MyBase.StorePage()

        Dim tabPage As TabPage
        Dim buildingWorkPageFormBase As BuildingWorkPageFormBase

        For Each tabPage In Me._mainTab.TabPages
            If TypeOf tabPage.Tag Is BuildingWorkPageFormBase Then
                buildingWorkPageFormBase = CType(tabPage.Tag, BuildingWorkPageFormBase)
                buildingWorkPageFormBase.StorePage()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds an ordered list of construction types, clears and disposes the old tabs, then adds
    ''' one tab per list entry in list order.
    ''' </summary>
    Private Sub RefreshTabPages()

        Dim constructionTypeList As New List(Of Belsara.FixedDataObjects.ConstructionTypeKeys)
        Dim keyValue As Belsara.FixedDataObjects.ConstructionTypeKeys
        With Me._document.ApplicationBuilding
            keyValue = ConstructionTypeKeys.None
            Dim iValue As Integer = 0
            '構造のチェック
            iValue = .GetIntValue(DocumentApplicationBuildingKeys.構造)
            ' An Integer compared with Nothing is compared with 0, so a value of 0 means unset.
            ' Values outside 1 to 8 leave cTbKey at None and add nothing.
            If Not iValue = Nothing Then
                Dim cTbKey As ConstructionTypeKeys = ConstructionTypeKeys.None
                Select Case iValue
                    Case 4, 5, 8
                        cTbKey = ConstructionTypeKeys.鉄筋
                    Case 6, 7
                        cTbKey = ConstructionTypeKeys.鉄骨
                    Case 1, 2, 3
                        cTbKey = ConstructionTypeKeys.木造
                End Select
                If Not cTbKey = ConstructionTypeKeys.None Then
                    constructionTypeList.Add(cTbKey)
                    ' A 鉄筋 structure always brings a 鉄骨 tab after it. For example, 構造=4 and 一部=2
                    ' give the tabs 鉄筋, 鉄骨, 木造.
                    If cTbKey = ConstructionTypeKeys.鉄筋 Then
                        constructionTypeList.Add(ConstructionTypeKeys.鉄骨)
                    End If
                End If
            End If

            '一部のチェック
            iValue = .GetIntValue(DocumentApplicationBuildingKeys.一部)
            If Not iValue = Nothing Then
                '一部が設定されている場合、それを取得する
                Dim cTbKey As ConstructionTypeKeys = ConstructionTypeKeys.None
                Select Case iValue
                    Case 4, 5, 8
                        cTbKey = ConstructionTypeKeys.鉄筋
                    Case 6, 7
                        cTbKey = ConstructionTypeKeys.鉄骨
                    Case 1, 2, 3
                        cTbKey = ConstructionTypeKeys.木造
                End Select
                ' Duplicates are skipped: 構造=6 and 一部=7 both map to 鉄骨, giving one tab.
                If Not cTbKey = ConstructionTypeKeys.None And Not constructionTypeList.Contains(cTbKey) Then
                    constructionTypeList.Add(cTbKey)
                End If
            End If

        End With
        With Me._mainTab.TabPages
            ' The old pages are emptied and disposed, so their kept child controls survive. The kept
            ' sub-forms' work areas are re-parented below.
            Dim oldPages As New List(Of TabPage)
            ' The pages are copied first because Clear empties the collection that is needed
            ' afterwards for disposal.
            For Each oldPage As TabPage In Me._mainTab.TabPages
                oldPages.Add(oldPage)
            Next
            .Clear()
            For Each oldPage As TabPage In oldPages
                oldPage.Controls.Clear()
                oldPage.Dispose()
            Next
            For Each cTbKey As ConstructionTypeKeys In constructionTypeList
                ' Each tab's key is the enum's integer value as text, and its caption comes from
                ' FixedDatas. The Item lookup on the next line relies on that same key.
                .Add(CStr(CInt(cTbKey)), FixedDatas.ConstructionTypes(cTbKey).Text)
                Dim tabPage As TabPage
                tabPage = .Item(CStr(CInt(cTbKey)))

                Dim subFormBase As BuildingWorkPageFormBase = Nothing
                Dim controlBase As Panel = Nothing

                Select Case cTbKey
                    Case ConstructionTypeKeys.鉄筋
                        If Me._subFormReinforce Is Nothing Then
                            Me._subFormReinforce = New BuildingDeteriorationReinforce(Me._root, WorkPageContainerKeys.None, Me)
                        End If
                        subFormBase = Me._subFormReinforce
                        controlBase = Me._subFormReinforce.BaseWorkArea

                    Case ConstructionTypeKeys.鉄骨
                        If Me._subFormSteel Is Nothing Then
                            Me._subFormSteel = New BuildingDeteriorationSteel(Me._root, WorkPageContainerKeys.None, Me)
                        End If
                        subFormBase = Me._subFormSteel
                        controlBase = Me._subFormSteel.BaseWorkArea
                    Case ConstructionTypeKeys.木造
                        If Me._subFormWooden Is Nothing Then
                            Me._subFormWooden = New BuildingDeteriorationWooden(Me._root, WorkPageContainerKeys.None, Me)
                        End If
                        subFormBase = Me._subFormWooden
                        controlBase = Me._subFormWooden.BaseWorkArea

                End Select
                If Not controlBase Is Nothing Then
                    ' Re-parenting moves the kept panel out of the disposed old page into the new
                    ' one. The Tag then links the tab to its sub-form for the forwarding loops and
                    ' the selection handler.
                    controlBase.Parent = tabPage
                    controlBase.Dock = DockStyle.Fill
                    controlBase.Visible = True
                    tabPage.Tag = subFormBase
                    ' Sub-forms persist across refreshes, so removing before adding keeps exactly
                    ' one MouseEnter handler per work area.
                    RemoveHandler subFormBase.WorkArea.MouseEnter, AddressOf OnTabPageMouseEnter
                    AddHandler subFormBase.WorkArea.MouseEnter, New EventHandler(AddressOf OnTabPageMouseEnter)
                End If
            Next

            ' Count is 0 only when the list was empty.
            If .Count = 0 Then
                '構造が、一つも選択されていない場合
                Dim tabPage As New TabPage("建物構造未選択")
                .Add(tabPage)
                Me._nonConstructionTypeMessageLinkLabel.Parent = tabPage
                Me._nonConstructionTypeMessageLinkLabel.Location = New Point(13, 10)
                Me._nonConstructionTypeMessageLinkLabel.Visible = True
            Else
                Me._nonConstructionTypeMessageLinkLabel.Visible = False
            End If
        End With

    End Sub

    Private Sub OnTabPageMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' Throws if the sender is not a Panel.
        CType(sender, Panel).Focus()
    End Sub

    ''' <summary>
    ''' First closes the sub-form recorded as last selected, and its CoveringWindow if it is a
    ''' BuildingDeteriorationReinforce. Then it focuses the new tab's first active control, raises
    ''' TabPageClicked and records the new selection. After a rebuild, the recorded tab may be a
    ''' disposed page whose Tag still holds a kept sub-form.
    ''' </summary>
    Private Sub _mainTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _mainTab.SelectedIndexChanged

        If Not Me._lastSelectedTab Is Nothing Then
            'サブフォームの閉じる処理を行う
            If TypeOf Me._lastSelectedTab.Tag Is WorkPageFormBase Then
                Dim detailForm As WorkPageFormBase = CType(Me._lastSelectedTab.Tag, WorkPageFormBase)
                detailForm.WorkPageClosing()
            End If
        End If


        Dim tabPage As TabPage = Me._mainTab.SelectedTab
        If Not Me._lastSelectedTab Is Nothing Then
            If Not Me._lastSelectedTab.Tag Is Nothing Then
                If TypeOf Me._lastSelectedTab.Tag Is BuildingDeteriorationReinforce Then
                    Dim concreteDeteriorationReinforce As BuildingDeteriorationReinforce = CType(Me._lastSelectedTab.Tag, BuildingDeteriorationReinforce)
                    If Not concreteDeteriorationReinforce.CoveringWindow Is Nothing Then
                        'カバーリート中性化設定
                        concreteDeteriorationReinforce.CoveringWindow.Close()
                    End If
                End If

            End If
        End If

        If Not tabPage Is Nothing Then
            If TypeOf tabPage.Tag Is BuildingWorkPageFormBase Then
                Dim buildingWorkPageFormBase As BuildingWorkPageFormBase = CType(tabPage.Tag, BuildingWorkPageFormBase)
                Dim nextForcused As Control
                '次にフォーカスを当てるコントロールを取得
                With buildingWorkPageFormBase.WorkArea
                    ' When no control is returned, neither focus nor the scroll reset happens, but
                    ' the event is still raised.
                    nextForcused = GetFirstActiveControl(buildingWorkPageFormBase.WorkArea)
                    '新しいタブページに、フォーカスを当てる
                    If Not nextForcused Is Nothing Then
                        nextForcused.Focus()
                        Dim autoScroll As Boolean
                        '先頭にスクロールさせる
                        autoScroll = .AutoScroll
                        ' Turning AutoScroll off and then restoring its original value drops the
                        ' current scroll offset without changing the setting.
                        .AutoScroll = False
                        .AutoScroll = autoScroll
                    End If
                End With


                RaiseEvent TabPageClicked(CType(Me._mainTab.SelectedTab.Tag, BuildingWorkPageFormBase))
            End If
        End If

        Me._lastSelectedTab = Me._mainTab.SelectedTab

    End Sub

    Private Sub _nonConstructionTypeMessageLinkLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _nonConstructionTypeMessageLinkLabel.LinkClicked
        '建築物に関する事項コマンドを取得
        If Not Me._nonConstructionTypeMessageLinkLabel.Tag Is Nothing _
        AndAlso TypeOf Me._nonConstructionTypeMessageLinkLabel.Tag Is Command Then
            Dim command As Command = CType(Me._nonConstructionTypeMessageLinkLabel.Tag, Command)
            'コマンド実行
            command.Click()
        End If
    End Sub

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '大枠イベントのハンドラの追加
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        ' The container is the 住棟 work page container of the active document. The cast fails if it
        ' is not a BuildingContainer, and a further handler is added each time Load fires.
        AddHandler Me._containerForm.BeforeMenuButtonClick, New BuildingContainer.BeforeMenuButtonClickEventHandler(AddressOf OnContainerBeforeMenuButtonClick)
    End Sub

#End Region

End Class
End Namespace
