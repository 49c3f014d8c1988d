' Hosts three long-term sub-forms (規模, 維持保全 and 資金計画) as pages of an inner TabControl inside a
' long-term work page. RefreshPage rebuilds the tab pages, moves each sub-form's work panel onto
' its new page and stores the sub-form in that page's Tag. Refresh, closing and store calls are
' then passed on to the tagged sub-forms. A tab switch closes the previously selected sub-form,
' focuses the first active control of the new one and raises TabPageClicked. _lastSelectedTab
' carries the previous page between switches.
Option Strict On
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class LongTermForGovernment
    Inherits LongTermWorkPageFormBase

#Region " 初期処理 "

    Public Sub New()

        ' この呼び出しは、デザイナで必要です。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Runtime constructor: picks this page's display key, takes the header text from FixedDatas,
    ''' sets up the work area and design and colour settings, and registers the help topic.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、デザイナで必要です。
        InitializeComponent()

        Me._displayItemKey = WorkPageKeys.長期_設計内容説明書行政用
        Me._displayItemHeaderLabel1.Text = FixedDatas.DisplayItemTypes(Me._displayItemKey).Note
        Me.InitializeLongTermForm("", Me._workAreaPanel)

        Me.InitializeControlDesignSettings(Me)
        Me.InitializeControlColorSettings()
        root.SetHelpTopic(Me, HelpTopicIDs.長期設計内容説明書行政用)

    End Sub

    ''' <summary>
    ''' 内包するタブコントロールへの参照を返します
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MainTab() As TabControl
        Get
            Return Me._mainTab
        End Get
    End Property

    Public Event TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase)
    ''' <summary>
    ''' The three sub-forms are created on the first RefreshTabPages call and reused on every later
    ''' rebuild, so their state survives a refresh.
    ''' </summary>
    Protected _subFormScale As LongTermForGovernmentScale = Nothing
    Protected _subFormMaintenance As LongTermForGovernmentMaintenance = Nothing
    Protected _subFormFunding As LongTermForGovernmentFunding = Nothing
    ''' <summary>
    ''' Holds the page that was selected before the current change. It is written only at the end of
    ''' the selection handler and after RefreshPage.
    ''' </summary>
    Protected _lastSelectedTab As TabPage = Nothing

    Private Sub OnTabPageMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        '2008/01/10 何故かマウスでタブページをクリックしても GotFocus イベントが発生しない事がある様なので代わりに
        '           マウスが入った時にフォーカスを設定する事にする
        CType(sender, Panel).Focus()
    End Sub

    ''' <summary>
    ''' Steps run in this order: close the old sub-form, close any covering window it owns, focus
    ''' the new page, notify listeners, then record the new page. For example, switching from 規模 to
    ''' 維持保全 calls WorkPageClosing on the scale sub-form before the maintenance page gets focus.
    ''' </summary>
    Private Sub _mainTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainTab.SelectedIndexChanged
        'タブコントロールのアクティビティを制御
        If Me._lastSelectedTab IsNot Nothing AndAlso TypeOf Me._lastSelectedTab.Tag Is WorkPageFormBase Then
            With CType(Me._lastSelectedTab.Tag, WorkPageFormBase)
                .WorkPageClosing()
            End With
        End If
        Dim selectedPage As TabPage = Me._mainTab.SelectedTab
        If Me._lastSelectedTab IsNot Nothing AndAlso Me._lastSelectedTab.Tag IsNot Nothing Then
            ' Only LongTermDeteriorationReinforce sub-forms own a CoveringWindow, so other tags
            ' skip this step.
            If TypeOf Me._lastSelectedTab.Tag Is LongTermDeteriorationReinforce Then
                Dim detailForm As LongTermDeteriorationReinforce = CType(Me._lastSelectedTab.Tag, LongTermDeteriorationReinforce)
                If detailForm.CoveringWindow IsNot Nothing Then
                    detailForm.CoveringWindow.Close()
                End If
            End If
        End If
        ' Pages whose Tag is not a long-term sub-form get no focus handling and raise no event.
        If selectedPage IsNot Nothing AndAlso TypeOf selectedPage.Tag Is LongTermWorkPageFormBase Then
            Dim workArea As Panel = CType(selectedPage.Tag, LongTermWorkPageFormBase).WorkArea
            Dim activeControl As Control = Me.GetFirstActiveControl(workArea)
            If activeControl IsNot Nothing Then
                '2008/02/04 フォーカスが自動的にコントロールをスキップする事があるのを対策（最初のタブだけ何故かコントロールのスキップ不良が起こる様な気がしたので・・）
                activeControl.Focus()
                With workArea
                    ' AutoScroll is switched off and then restored to its saved value, so the
                    ' panel keeps its original setting after the focus change.
                    Dim bkupAutoScroll As Boolean = .AutoScroll
                    .AutoScroll = False
                    .AutoScroll = bkupAutoScroll
                End With
            End If
            RaiseEvent TabPageClicked(CType(Me._mainTab.SelectedTab.Tag, LongTermWorkPageFormBase))
        End If
        'タブコントロールのアクティビティを制御
        Me._lastSelectedTab = Me._mainTab.SelectedTab
    End Sub

    ''' <summary>
    ''' Subscribes to BeforeMenuButtonClick on the long-term container of the active document, so
    ''' this page is told before a menu button is handled.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '2007/12/27 WorkPageContainerの各画面に対してメニューボタンが押されたか否か通知する処理を追加
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler CType(Me._containerForm, LongTermContainer).BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

#End Region

#Region " 内部処理 "

    ''' <summary>
    ''' The two header labels are excluded from focus colouring, and Nothing is passed because no
    ''' control is excluded from entry colouring.
    ''' </summary>
    Private Sub InitializeControlColorSettings()
        Dim nonfocusTargetControls() As Control = New Control() {Me._displayItemHeaderLabel1, Me._displayItemHeaderLabel2}
        Dim nonEntryTargetControls() As Control = Nothing
        Me.InitializeLongTermColorSettings(nonfocusTargetControls, nonEntryTargetControls)
    End Sub

    ''' <summary>
    ''' The tabs are rebuilt before the sub-forms refresh, and the selection handler is called by
    ''' hand because rebuilding the pages does not move focus.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        Me.RefreshTabPages()
        For Each TabPage1 As TabPage In Me._mainTab.TabPages
            If TypeOf TabPage1.Tag Is WorkPageFormBase Then
                CType(TabPage1.Tag, WorkPageFormBase).RefreshPage()
            End If
        Next
        'フォーカスが設定されない
        Me._mainTab_SelectedIndexChanged(Me._mainTab, New EventArgs())
        'タブコントロールのアクティビティを制御
        Me._lastSelectedTab = Me._mainTab.SelectedTab
    End Sub

    ''' <summary>
    ''' ページが閉じられる時点での処理を行います (RefreshPage() の後で最初に行われる処理となります)
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        ' Every sub-form held in a tab Tag gets its own closing call. Tags of any other type are
        ' skipped.
        MyBase.WorkPageClosing()
        For Each TabPage1 As TabPage In Me._mainTab.TabPages
            If TypeOf TabPage1.Tag Is WorkPageFormBase Then
                CType(TabPage1.Tag, WorkPageFormBase).WorkPageClosing()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only LongTermWorkPageFormBase sub-forms are stored. Tags of other types are ignored.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
        For Each TabPage1 As TabPage In Me._mainTab.TabPages
            If TypeOf TabPage1.Tag Is LongTermWorkPageFormBase Then
                CType(TabPage1.Tag, LongTermWorkPageFormBase).StorePage()
            End If
        Next
    End Sub

#End Region

#Region " タブページの処理 "

    ''' <summary>
    ''' タブページを作り直します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshTabPages()
        ' This list fixes which tabs appear and in what order. Each page's key is the enum value's
        ' integer as text, and the same key is used to fetch the page back with Item.
        Dim tabTypes As New List(Of LongTermForGovernmentTypeKeys)
        tabTypes.Add(LongTermForGovernmentTypeKeys.規模)
        tabTypes.Add(LongTermForGovernmentTypeKeys.維持保全)
        tabTypes.Add(LongTermForGovernmentTypeKeys.資金計画)
        With Me._mainTab.TabPages
            ' The old pages are copied before Clear, because Clear removes them without disposing
            ' them. They are disposed only after their panels have moved.
            Dim oldPages As New List(Of TabPage)
            For Each oldPage As TabPage In Me._mainTab.TabPages
                oldPages.Add(oldPage)
            Next
            .Clear()
            For Each tabType As LongTermForGovernmentTypeKeys In tabTypes
                Dim tabText As String = FixedDatas.LongTermForGovernmentTypes(tabType).Text
                .Add(CInt(tabType).ToString(), tabText)
                Dim tabPage As TabPage = .Item(CInt(tabType).ToString())
                Dim detailForm As LongTermWorkPageFormBase = Nothing
                Dim pagePanel As Panel = Nothing
                ' Each sub-form is built once with WorkPageContainerKeys.None and this form as its
                ' owner.
                Select Case tabType
                    Case LongTermForGovernmentTypeKeys.規模
                        If Me._subFormScale Is Nothing Then Me._subFormScale = New LongTermForGovernmentScale(Me._root, WorkPageContainerKeys.None, Me)
                        detailForm = Me._subFormScale
                        pagePanel = Me._subFormScale.BaseWorkArea
                    Case LongTermForGovernmentTypeKeys.維持保全
                        If Me._subFormMaintenance Is Nothing Then Me._subFormMaintenance = New LongTermForGovernmentMaintenance(Me._root, WorkPageContainerKeys.None, Me)
                        detailForm = Me._subFormMaintenance
                        pagePanel = Me._subFormMaintenance.BaseWorkArea
                    Case LongTermForGovernmentTypeKeys.資金計画
                        If Me._subFormFunding Is Nothing Then Me._subFormFunding = New LongTermForGovernmentFunding(Me._root, WorkPageContainerKeys.None, Me)
                        detailForm = Me._subFormFunding
                        pagePanel = Me._subFormFunding.BaseWorkArea
                End Select
                ' pagePanel stays Nothing only for a tab type that no Case handles, and such a
                ' page is left empty with no Tag.
                If pagePanel IsNot Nothing Then
                    pagePanel.Parent = tabPage
                    pagePanel.Dock = DockStyle.Fill
                    pagePanel.Visible = True
                    tabPage.Tag = detailForm
                    ' The handler is removed before it is added, so repeated rebuilds leave at
                    ' most one MouseEnter handler on each work area.
                    RemoveHandler CType(detailForm, LongTermWorkPageFormBase).WorkArea.MouseEnter, AddressOf Me.OnTabPageMouseEnter
                    AddHandler CType(detailForm, LongTermWorkPageFormBase).WorkArea.MouseEnter, AddressOf Me.OnTabPageMouseEnter
                End If
            Next
            ' The sub form panels have been moved onto the new pages, so the old pages can go.
            For Each oldPage As TabPage In oldPages
                oldPage.Dispose()
            Next
        End With
    End Sub

#End Region

End Class
End Namespace
