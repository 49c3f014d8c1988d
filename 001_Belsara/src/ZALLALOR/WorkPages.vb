' Holds the fixed set of work pages keyed by WorkPageKeys, together with the containers that
' display them, and tracks which page is active. The constructor registers each page key and then
' builds the container collection for the same document and owner control. Setting ActiveItem runs
' clean-up for the page being left, activates the new page, shows or hides the placeholder control
' and raises ActiveItemChanged. ReturnMainMenu stores and closes the active page, resets its
' container and then clears ActiveItem through that same setter.
Option Strict On
Option Explicit On
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Namespace ZALLALOR
    ''' <summary>
    ''' 作業ページを管理するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WorkPages
        Inherits DocumentFixedKeyCollectionBase(Of WorkPages, WorkPageKeys, WorkPage)
        ''' <summary>
        ''' Raised once for every accepted ActiveItem change, including a change to Nothing, while
        ''' the re-entrancy flag is still set.
        ''' </summary>
        Public Event ActiveItemChanged As EventHandler
        '作業ページの載るコントロール
        Protected _ownerWindow As Control = Nothing
        '現在表示しているページ
        Protected _activeItem As WorkPage = Nothing
        ''' <summary>
        ''' True only while the ActiveItem setter is switching pages. Any nested assignment to
        ''' ActiveItem in that window, whether from Activate or from an ActiveItemChanged handler,
        ''' is ignored.
        ''' </summary>
        Protected _activeItemChanging As Boolean = False
        'Page表示用のコンテナコレクション
        Protected _workPageContainerCollection As WorkPageContainerCollection = Nothing
        'アクティブでないときに表示するコンテナ
        Protected _nonActiveItemContainer As Control = Nothing
        Public Sub New(ByVal document As Document, ByVal ownerWindow As Control, ByVal nonActiveItemContainer As Control)
            MyBase.New(document)
            Me._ownerWindow = ownerWindow
            Me._nonActiveItemContainer = nonActiveItemContainer

            ' Each page key is registered with the base collection before the container collection
            ' exists.
            Me.Add(WorkPageKeys.申請書_変更概要)
            Me.Add(WorkPageKeys.申請書_申請者等の概要)
            Me.Add(WorkPageKeys.申請書_建築物に関する事項)
            Me.Add(WorkPageKeys.申請書_申請する工事の概要)
            Me.Add(WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書)
            Me.Add(WorkPageKeys.住戸構成図)
            Me.Add(WorkPageKeys.住棟_構造)
            Me.Add(WorkPageKeys.住棟_火災_耐火等級)
            Me.Add(WorkPageKeys.住棟_劣化の軽減)
            Me.Add(WorkPageKeys.住棟_維持管理)
            Me.Add(WorkPageKeys.住棟_更新対策)
            Me.Add(WorkPageKeys.住戸_火災_感知警報_自住戸)
            Me.Add(WorkPageKeys.住戸_火災_感知警報_他住戸)
            Me.Add(WorkPageKeys.住戸_火災_排煙形式)
            Me.Add(WorkPageKeys.住戸_火災_平面形状)
            Me.Add(WorkPageKeys.住戸_火災_脱出対策)
            Me.Add(WorkPageKeys.住戸_火災_耐火等級)
            Me.Add(WorkPageKeys.住戸_維持管理)
            Me.Add(WorkPageKeys.住戸_更新対策)
            Me.Add(WorkPageKeys.住戸_温熱環境_断熱性能)
            Me.Add(WorkPageKeys.住戸_温熱環境_一次エネ)
            Me.Add(WorkPageKeys.住戸_空気_ホルムアルデヒド)
            Me.Add(WorkPageKeys.住戸_空気_換気)
            Me.Add(WorkPageKeys.住戸_光視環境)
            Me.Add(WorkPageKeys.住戸_高齢者_専用)
            Me.Add(WorkPageKeys.住戸_高齢者_共用)
            Me.Add(WorkPageKeys.住戸_防犯)
            Me.Add(WorkPageKeys.住戸_音_重量床)
            Me.Add(WorkPageKeys.住戸_音_軽量床)
            Me.Add(WorkPageKeys.住戸_音_界壁)
            Me.Add(WorkPageKeys.住戸_音_外壁開口部)
            Me.Add(WorkPageKeys.長期_構造躯体等劣化)
            Me.Add(WorkPageKeys.長期_耐震性)
            Me.Add(WorkPageKeys.長期_可変性)
            Me.Add(WorkPageKeys.長期_維持管理)
            Me.Add(WorkPageKeys.長期_高齢者)
            Me.Add(WorkPageKeys.長期_省エネ)
            Me.Add(WorkPageKeys.長期_認定申請書)
            Me.Add(WorkPageKeys.長期_設計内容説明書行政用)
            Me.Add(WorkPageKeys.結果確認_自己評価一覧_住棟)
            Me.Add(WorkPageKeys.結果確認_自己評価一覧_住戸)
            Me.Add(WorkPageKeys.結果確認_印刷)

            ' The containers are built after the pages, from the same document and owner control.
            ' ReturnMainMenu later looks them up by WorkPageContainerKeys.
            Me._workPageContainerCollection = New WorkPageContainerCollection(document, ownerWindow)
        End Sub
        ''' <summary>
        ''' Runs once, guarded by _disposed. It disposes each container and then the container
        ''' collection, and calls the base last. An exception raised during container disposal is
        ''' caught, so MyBase.Dispose still runs.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not (_disposed) Then
                Me._ownerWindow = Nothing
                Me._activeItem = Nothing
                If Me._workPageContainerCollection IsNot Nothing Then
                    Try
                        For Each container As WorkPageContainer In Me._workPageContainerCollection
                            container.Dispose()
                        Next
                        Me._workPageContainerCollection.Dispose()
                    Catch ex As Exception

                    End Try
                End If
                MyBase.Dispose(disposing)
            End If
        End Sub
        ''' <summary>
        ''' Creates the page for a key, with this collection as its owner; args is not used.
        ''' </summary>
        Protected Overrides Overloads Function CreateItem(ByVal key As WorkPageKeys, ByVal args As ObjectCreateItemArgs) As Object
            Return New WorkPage(Me, key)
        End Function
        Public Overloads Property OwnerWindow() As Control
            Set(ByVal value As Control)
                Me._ownerWindow = value
            End Set
            Get
                Return Me._ownerWindow
            End Get
        End Property
        Public ReadOnly Property WorkPageContainerCollection() As WorkPageContainerCollection
            Get
                Return _workPageContainerCollection
            End Get
        End Property
        Public Overloads Property ActiveItem() As WorkPage
            Set(ByVal value As WorkPage)
                ' An assignment is ignored when the value is already active or a switch is already
                ' in progress.
                If Me._activeItem IsNot value AndAlso Not (Me._activeItemChanging) Then
                    If Me._activeItem IsNot Nothing Then
                        ' Clean-up for the page being left depends on its form type. A
                        ' DiagramCreater adjusts rooms and then builds the default plan contents.
                        ' ApplicationBuilding and ApplicationSummary only build the plan contents.
                        ' BuildingDeterioration and UnitRenewal close any auxiliary window they
                        ' left open.
                        If TypeOf (Me._activeItem.WorkPageForm) Is DiagramCreater Then
                            Me.Document.AdjustmentRooms()
                            Me.Document.CreateDefaultPlanContents()
                        ElseIf TypeOf (Me._activeItem.WorkPageForm) Is ApplicationBuilding Or _
                                TypeOf (Me._activeItem.WorkPageForm) Is ApplicationSummary Then
                            Me.Document.CreateDefaultPlanContents()
                        ElseIf TypeOf (Me._activeItem.WorkPageForm) Is BuildingDeterioration Then
                            Dim deteriorationForm As BuildingDeterioration = CType(Me._activeItem.WorkPageForm, BuildingDeterioration)
                            ' Only a selected reinforcement tab owns a CoveringWindow; when
                            ' another tab is selected, nothing is closed.
                            If TypeOf (deteriorationForm._mainTab.SelectedTab.Tag) Is BuildingDeteriorationReinforce Then
                                Dim reinforceForm As BuildingDeteriorationReinforce = CType(deteriorationForm._mainTab.SelectedTab.Tag, BuildingDeteriorationReinforce)
                                If reinforceForm.CoveringWindow IsNot Nothing Then
                                    reinforceForm.CoveringWindow.Close()
                                End If
                            End If
                        ElseIf TypeOf (Me._activeItem.WorkPageForm) Is UnitRenewal Then
                            Dim renewalForm As UnitRenewal = CType(Me._activeItem.WorkPageForm, UnitRenewal)
                            If renewalForm.GuideDialog IsNot Nothing Then
                                renewalForm.GuideDialog.Close()
                            End If
                        End If
                    End If
                    ' Set before Activate, so assignments made during activation or by event
                    ' handlers are dropped.
                    Me._activeItemChanging = True
                    If value IsNot Nothing Then
                        ' Activate runs while _activeItem still refers to the previous page, so
                        ' reading ActiveItem during activation returns the old page.
                        value.Activate()
                    End If
                    Me._activeItem = value
                    ' With no active page, the main window state and menu colours are refreshed
                    ' and the placeholder control is shown; otherwise the placeholder is hidden.
                    If Me._activeItem Is Nothing Then
                        Me.Root.MainWindow.RefreshMainWindowState(Nothing)
                        Me.Root.MainWindow.RefreshMenuButtonBackColor()
                        Me._nonActiveItemContainer.Visible = True
                    Else
                        Me._nonActiveItemContainer.Visible = False
                    End If
                    RaiseEvent ActiveItemChanged(Me, New EventArgs)
                    Me._activeItemChanging = False
                End If
            End Set
            Get
                Return Me._activeItem
            End Get
        End Property
        ''' <summary>
        ''' Forwards the colour refresh to every registered page, whether it is active or not.
        ''' </summary>
        Public Sub RefreshEnvironmentColors()
            For Each page As WorkPage In Me
                page.RefreshEnvironmentColors()
            Next
        End Sub
        ''' <summary>
        ''' The page is stored and closed while it is still active, its container is reset, and only
        ''' then is ActiveItem cleared, which runs the setter's clean-up for it. When no page is
        ''' active, only the title refresh and the focus change run.
        ''' </summary>
        Public Sub ReturnMainMenu()
            If ActiveItem IsNot Nothing Then
                'ページを保存する
                If Me.ActiveItem.WorkPageForm.ContainerKey <> WorkPageContainerKeys.住戸 Then
                    Me.ActiveItem.StorePage()
                End If
                Me.ActiveItem.WorkPageClosing()
                ' The container is chosen by the same ContainerKey that decided the store step
                ' above.
                Me._workPageContainerCollection.Item(Me.ActiveItem.WorkPageForm.ContainerKey).ContainerForm.ResetContainer()
            End If
            Me.ActiveItem = Nothing
            Me.Root.MainWindow.RefreshTitle()
            ' Focus moves to the placeholder control, which the setter has just made visible.
            Me._nonActiveItemContainer.Focus()
        End Sub
    End Class
End Namespace
