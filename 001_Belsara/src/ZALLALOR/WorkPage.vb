' Represents one keyed work page and builds its WinForms page form only when first needed,
' embedding it borderless and docked in the owner window. The constructor ties the page to an
' evaluation item. Activate drives the main path: it builds the form, creates its container on
' demand in the container collection and activates it, moves the form into that container's
' window, then shows and focuses it. It also hides sibling pages and records itself as the
' collection's active item. Hide, Validate, StorePage and the refresh methods forward to the form
' only when it exists, so pages whose form was never built are skipped. The _activating flag
' blocks nested Activate calls while one is running.
Namespace ZALLALOR
''' <summary>
''' ワークページ
''' </summary>
Public Class WorkPage
    Inherits Belsara.BaseCollections.FixedKeyObjectItemBase(Of WorkPages, WorkPageKeys, WorkPage)

    '生成
    Public Event FormCreated As EventHandler

    'Form生成中？
    Protected _activating As Boolean = False

    ''' <summary>
    ''' Built by NewForm on first use; Nothing before that and again after DeleteForm or Dispose,
    ''' which every forwarding member checks for.
    ''' </summary>
    Protected _workPageForm As WorkPageFormBase = Nothing
    ''' <summary>
    ''' Set once in the constructor from the page key and only read afterwards through
    ''' AssessItemKey.
    ''' </summary>
    Protected _assessItemKey As Belsara.FixedDataObjects.AssessItemKeys = Belsara.FixedDataObjects.AssessItemKeys.None

    ''' <summary>
    ''' Several page keys can share one evaluation item. For example, all six 住戸_火災 keys map to
    ''' 火災時の安全. Keys not listed below, such as the 申請書, 住棟 and 結果確認 pages, fall to Case Else and get
    ''' None.
    ''' </summary>
    Public Sub New(ByVal ownerCollection As WorkPages, ByVal key As WorkPageKeys)
        MyBase.New(ownerCollection, key)

        '評価
        Select Case key
            Case WorkPageKeys.住戸_火災_感知警報_自住戸, WorkPageKeys.住戸_火災_感知警報_他住戸, WorkPageKeys.住戸_火災_排煙形式, WorkPageKeys.住戸_火災_平面形状, WorkPageKeys.住戸_火災_脱出対策, WorkPageKeys.住戸_火災_耐火等級
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.火災時の安全
            Case WorkPageKeys.住戸_維持管理
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.維持管理
            Case WorkPageKeys.住戸_更新対策
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.更新対策
            Case WorkPageKeys.住戸_温熱環境_断熱性能, WorkPageKeys.住戸_温熱環境_一次エネ
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.温熱環境
            Case WorkPageKeys.住戸_空気_ホルムアルデヒド, WorkPageKeys.住戸_空気_換気
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.空気環境
            Case WorkPageKeys.住戸_光視環境, WorkPageKeys.住戸_光視_開口部
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.光視環境
            Case WorkPageKeys.住戸_高齢者_専用
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.高齢者_専用
            Case WorkPageKeys.住戸_高齢者_共用
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.高齢者_共用
            Case WorkPageKeys.住戸_防犯
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.防犯
            Case WorkPageKeys.住戸_音_重量床, WorkPageKeys.住戸_音_軽量床, WorkPageKeys.住戸_音_界壁, WorkPageKeys.住戸_音_外壁開口部
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.音環境
            ' Every 長期 page shares one item, including the application and the 行政用 description
            ' pages.
            Case WorkPageKeys.長期_構造躯体等劣化, WorkPageKeys.長期_耐震性, WorkPageKeys.長期_可変性, WorkPageKeys.長期_維持管理, WorkPageKeys.長期_高齢者, WorkPageKeys.長期_省エネ, WorkPageKeys.長期_認定申請書, WorkPageKeys.長期_設計内容説明書行政用
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.長期使用構造等
            Case Else
                _assessItemKey = Belsara.FixedDataObjects.AssessItemKeys.None
        End Select
    End Sub

    ''' <summary>
    ''' コンテナーリソース解放
    ''' </summary>
    ''' <param name="disposing">Publicから呼ばれたか？</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Once the item is marked disposed, a second call does nothing.
        If Not _disposed Then
            If disposing Then
                If Not _workPageForm Is Nothing Then
                    _workPageForm.Enabled = False
                    _workPageForm.Dispose()
                End If
            End If
            ' The reference is dropped on both paths, but the form is only disposed when disposing
            ' is True, because other managed objects must not be touched from a finalizer.
            _workPageForm = Nothing
            ' Clear the collection's active item so it never points at a disposed page. Not from
            ' the finalizer: the collection and its document may already be finalized then.
            If disposing AndAlso _ownerCollection.ActiveItem Is Me Then
                _ownerCollection.ActiveItem = Nothing
            End If
            ' The base cleanup runs after this class has released its own form.
            MyBase.Dispose(disposing)
        End If
    End Sub

    ''' <summary>
    ''' WorkPageFormの作成
    ''' </summary>
    ''' <returns>WorkPageForm</returns>
    Protected Function NewForm() As Form
        ' The cached form is returned as is, so FormCreated is raised only once for each form
        ' instance.
        If _workPageForm Is Nothing Then
            ' Each key picks both the form class and the container key that will host it. The
            ' liquefaction application page goes to the 地盤の液状化 container, not to 申請書.
            Select Case _key
                Case WorkPageKeys.申請書_変更概要
                    _workPageForm = New ApplicationChangeOutline(_ownerCollection.Root, WorkPageContainerKeys.申請書)
                Case WorkPageKeys.申請書_申請者等の概要
                    _workPageForm = New ApplicationSummary(_ownerCollection.Root, WorkPageContainerKeys.申請書)
                Case WorkPageKeys.申請書_建築物に関する事項
                    _workPageForm = New ApplicationBuilding(_ownerCollection.Root, WorkPageContainerKeys.申請書)
                Case WorkPageKeys.申請書_申請する工事の概要
                    _workPageForm = New ApplicationConstructionOutline(_ownerCollection.Root, WorkPageContainerKeys.申請書)
                Case WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書
                    _workPageForm = New ApplicationLiquefaction(_ownerCollection.Root, WorkPageContainerKeys.地盤の液状化)

                Case WorkPageKeys.住戸構成図
                    _workPageForm = New DiagramCreater(_ownerCollection.Root, WorkPageContainerKeys.住戸構成図)
                Case WorkPageKeys.住棟_構造
                    _workPageForm = New BuildingStructDetail(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageKeys.住棟_火災_耐火等級
                    _workPageForm = New BuildingFire(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageKeys.住棟_劣化の軽減
                    _workPageForm = New BuildingDeterioration(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageKeys.住棟_維持管理
                    _workPageForm = New BuildingMaintenance(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageKeys.住棟_更新対策
                    _workPageForm = New BuildingRenewal(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageKeys.住戸_火災_感知警報_自住戸
                    _workPageForm = New UnitFireSensorAlarm(_ownerCollection.Root, WorkPageContainerKeys.住戸, "")
                Case WorkPageKeys.住戸_火災_感知警報_他住戸
                    _workPageForm = New UnitFireSensorAlarmOther(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_火災_排煙形式
                    _workPageForm = New UnitFireSafetySmoke(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_火災_平面形状
                    _workPageForm = New UnitFireSafetyShape(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_火災_脱出対策
                    _workPageForm = New UnitFireEscape(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_火災_耐火等級
                    _workPageForm = New UnitFireRank(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_維持管理
                    _workPageForm = New UnitMaintenance(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_更新対策
                    _workPageForm = New UnitRenewal(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_温熱環境_断熱性能
                    _workPageForm = New UnitThermal(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_温熱環境_一次エネ
                    _workPageForm = New UnitThermalPrimaryEnergy(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                    _workPageForm = New UnitAirFormaldehyde(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_空気_換気
                    _workPageForm = New UnitAirVentilation(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_光視環境
                    _workPageForm = New UnitLightEnvironment(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_高齢者_専用
                    _workPageForm = New UnitOldPersonExclusive(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_高齢者_共用
                    _workPageForm = New UnitOldPersonCommon(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_防犯
                    _workPageForm = New UnitSecurity(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_音_重量床
                    _workPageForm = New UnitSoundHeavyFloor(_ownerCollection.Root, WorkPageContainerKeys.住戸, "")
                Case WorkPageKeys.住戸_音_軽量床
                    _workPageForm = New UnitSoundLightFloor(_ownerCollection.Root, WorkPageContainerKeys.住戸, "")
                Case WorkPageKeys.住戸_音_界壁
                    _workPageForm = New UnitSoundWall(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageKeys.住戸_音_外壁開口部
                    _workPageForm = New UnitSoundOpening(_ownerCollection.Root, WorkPageContainerKeys.住戸)

                Case WorkPageKeys.長期_構造躯体等劣化
                    _workPageForm = New LongTermDeterioration(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_耐震性
                    _workPageForm = New LongTermEarthquake(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_可変性
                    _workPageForm = New LongTermVariability(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_維持管理
                    _workPageForm = New LongTermMaintenance(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_高齢者
                    _workPageForm = New LongTermOldPerson(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_省エネ
                    _workPageForm = New LongTermEco(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_認定申請書
                    _workPageForm = New LongTermApplication(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageKeys.長期_設計内容説明書行政用
                    _workPageForm = New LongTermForGovernment(_ownerCollection.Root, WorkPageContainerKeys.長期)

                Case WorkPageKeys.結果確認_自己評価一覧_住棟
                    _workPageForm = New ConfirmResultSelfEvaluationBuilding(_ownerCollection.Root, WorkPageContainerKeys.結果確認)
                Case WorkPageKeys.結果確認_自己評価一覧_住戸
                    _workPageForm = New ConfirmResultSelfEvaluationUnit(_ownerCollection.Root, WorkPageContainerKeys.結果確認)
                Case WorkPageKeys.結果確認_印刷
                    _workPageForm = New ConfirmResultPrint(_ownerCollection.Root, WorkPageContainerKeys.結果確認)
            End Select

            ' WinForms refuses to parent a top-level form, so TopLevel must be cleared before
            ' Parent is set. The owner window is only the first parent, and Activate later moves
            ' the form into its container's window.
            _workPageForm.TopLevel = False
            _workPageForm.Parent = _ownerCollection.OwnerWindow
            _workPageForm.FormBorderStyle = FormBorderStyle.None
            _workPageForm.Dock = DockStyle.Fill
            ' Control setup and the saved control configuration are applied before FormCreated is
            ' raised, so handlers receive a fully configured form.
            _workPageForm.EditManager.InitializeControlsOfForm()
            _workPageForm.LoadControlConfig()
            RaiseEvent FormCreated(Me, New EventArgs)
        End If
        Return _workPageForm
    End Function

    ''' <summary>
    ''' WorkPageFormの破棄
    ''' </summary>
    Public Sub DeleteForm()
        ' After this, the next Activate or Text read builds a fresh form instance.
        If Not _workPageForm Is Nothing Then
            _workPageForm.Dispose()
            _workPageForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' ページ内のEditManagerを取得する
    ''' </summary>
    Public ReadOnly Property EditManager() As Belsara.ElTabelle.EditManager
        Get
            ' Returns Nothing when the form has not been built, and does not build it.
            Dim em As Belsara.ElTabelle.EditManager = Nothing
            If Not _workPageForm Is Nothing Then
                em = _workPageForm.EditManager
            End If
            Return em
        End Get
    End Property

    Public ReadOnly Property [Text]() As String
        Get
            ' Reading the title builds and embeds the form as a side effect.
            NewForm()
            Return _workPageForm.Text
        End Get
    End Property

    ''' <summary>
    ''' ワークページを非表示にします
    ''' </summary>
    Public Sub Hide()
        ' Validation runs before hiding, because Validate only acts on a visible form and pending
        ' edits would otherwise be left uncommitted.
        If Not _workPageForm Is Nothing AndAlso _workPageForm.Visible Then
            Me.Validate()
            _workPageForm.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Finds the focusable control that comes first in tab order across nested containers by
    ''' comparing the path strings from GetControlAbsTabIndex. Every level is zero-padded to three
    ''' digits, so a plain string comparison follows numeric order: "000-001-002" sorts before
    ''' "000-001-010". The result is Nothing if no control qualifies.
    ''' </summary>
    Protected Function GetMinTabIndexControl() As Control
        Dim min As Control = Nothing
        Dim minPathIndex As String = ""
        Dim ctrl As Control
        Dim strPathIndex As String

        For Each ctrl In _workPageForm.GetAllControls(_workPageForm)
            If CanActiveControl(ctrl) Then
                strPathIndex = GetControlAbsTabIndex(ctrl)
                ' The first candidate is taken because min is Nothing. A strict less-than keeps
                ' the earlier control on equal paths.
                If min Is Nothing OrElse strPathIndex < minPathIndex Then
                    min = ctrl
                    minPathIndex = strPathIndex
                End If
            End If
        Next
        Return min
    End Function

    ''' <summary>
    ''' Forms and SplitContainers are rejected even when visible, focusable and tab-stopped.
    ''' </summary>
    Protected Function CanActiveControl(ByVal control As Control) As Boolean
        Dim canActive As Boolean = False
        If Not control Is Nothing AndAlso _
                control.Visible AndAlso _
                control.CanFocus AndAlso _
                control.TabStop AndAlso _
                Not TypeOf (control) Is Form AndAlso _
                Not TypeOf (control) Is SplitContainer Then
            canActive = True
        End If
        Return canActive
    End Function

    ''' <summary>
    ''' Recurses up the Parent chain and prefixes each ancestor's index, so the path reads from the
    ''' outermost ancestor down. The top ancestor's parent is Nothing, which yields an empty string.
    ''' For example, TabIndex 5 inside a panel with 12, whose parent has no parent and has TabIndex
    ''' 0, gives "000-012-005".
    ''' </summary>
    Protected Function GetControlAbsTabIndex(ByVal control As Control) As String
        Dim strIndex As String = ""
        If Not control Is Nothing Then
            strIndex = control.TabIndex.ToString("000")

            Dim parentPathIndex As String = GetControlAbsTabIndex(control.Parent)
            ' A non-zero length converts to True. An empty parent path therefore adds no leading
            ' dash.
            If parentPathIndex.Length() Then
                strIndex = parentPathIndex & "-" & strIndex
            End If
        End If
        Return strIndex
    End Function

    ''' <summary>
    ''' ワークページをアクティブにする
    ''' </summary>
    Public Sub Activate()
        ' Returns at once if this page is already active or an activation is in progress, so
        ' nested calls made while the form is being set up do not restart the sequence.
        If Not _ownerCollection.ActiveItem Is Me AndAlso Not _activating Then
            '生成中フラグ
            _activating = True

            NewForm()

            If Not _workPageForm Is Nothing Then
                ' The container is created on demand under the form's ContainerKey. Activating it
                ' with this page also hides the other containers. The container is then
                ' initialized for this page, and the menu splitter width from the app config is
                ' applied.
                If Not _ownerCollection.WorkPageContainerCollection.Contains(_workPageForm.ContainerKey) Then
                    _ownerCollection.WorkPageContainerCollection.Add(_workPageForm.ContainerKey)
                End If
                _ownerCollection.WorkPageContainerCollection.Item(_workPageForm.ContainerKey).Activate(Me)
                _ownerCollection.WorkPageContainerCollection.Item(_workPageForm.ContainerKey).ContainerForm.InitializeContainer(Me)
                _ownerCollection.WorkPageContainerCollection.Item(_workPageForm.ContainerKey).ContainerForm.SetMenuSplitterPaneWidth(_ownerCollection.Root.AppConfig.MenuSplitterPaneWidth)
                '親フォームが異なっていたら再設定
                If Not _workPageForm.Parent Is _ownerCollection.WorkPageContainerCollection.ActiveItem.ContainerForm.ContainerWindow Then
                    _workPageForm.Parent = _ownerCollection.WorkPageContainerCollection.ActiveItem.ContainerForm.ContainerWindow
                End If

                ' The page contents are refreshed before the form is shown. If no control holds
                ' focus, the one with the lowest tab path is chosen.
                _workPageForm.RefreshPage()
                _workPageForm.Show()
                _workPageForm.Focus()

                If _workPageForm.ActiveControl Is Nothing Then
                    _workPageForm.ActiveControl = Me.GetMinTabIndexControl
                End If

                ' Other pages are hidden unless they share this page's form instance, and each
                ' Hide validates that page first.
                For Each page As WorkPage In Me.OwnerCollection
                    If Not page Is Me AndAlso Not page._workPageForm Is _workPageForm Then
                        page.Hide()
                    End If
                Next
            End If
            ' Set even when no form was built, after the sibling pages have been hidden.
            _ownerCollection.ActiveItem = Me

            ' The cast holds because the 住戸 container key always builds a DwellingUnitContainer in
            ' WorkPageContainer.NewForm.
            If _workPageForm.ContainerKey = WorkPageContainerKeys.住戸 Then
                CType(_ownerCollection.WorkPageContainerCollection.Item(_workPageForm.ContainerKey).ContainerForm, DwellingUnitContainer).RefreshGroupList()
            End If

            '生成中フラグ
            _activating = False

            ' Called after the flag is cleared and ActiveItem is set, so the form sees this page
            ' as active and IsActivating as False.
            _workPageForm.PageActivated()
        End If
    End Sub

    ''' <summary>
    ''' ワークページの入力チェックおよび内容反映を行います
    ''' </summary>
    Public Overloads Sub Validate()
        ' Ending edit mode on an active ElTabelle sheet commits the cell being typed in before the
        ' form's own Validate runs.
        If Not _workPageForm Is Nothing AndAlso _workPageForm.Visible Then
            If TypeOf (_workPageForm.ActiveControl) Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(_workPageForm.ActiveControl, GrapeCity.Win.ElTabelleSheet.Sheet)
                sheet.EditState = False
            End If

            _workPageForm.Validate()
        End If
    End Sub

    ''' <summary>
    ''' These three forward to the form only if it has been built, and do nothing otherwise.
    ''' </summary>
    Public Sub RefreshEnvironmentColors()
        If Not _workPageForm Is Nothing Then
            _workPageForm.RefreshEnvironmentColors()
        End If
    End Sub

    Public Sub RefreshPage()
        If Not _workPageForm Is Nothing Then
            _workPageForm.RefreshPage()
        End If
    End Sub

    Public Overloads Sub Refresh()
        If Not _workPageForm Is Nothing Then
            _workPageForm.Refresh()
        End If
    End Sub

    Public Sub StorePage()
        ' Both conditions are always evaluated because And does not short-circuit. The store is
        ' skipped only when the mode is 新規 and Evaluated is True.
        If _ownerCollection.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 And _ownerCollection.Document.Properties.Evaluated = True Then
            '申請書類モードの新規から申請書類が作成されると、申請書から位置情報を自動的に入力するため、その前に申請書の保存を行わない
        Else
            If Not _workPageForm Is Nothing Then
                _workPageForm.StorePage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the form was never built.
    ''' </summary>
    Public Sub WorkPageClosing()
        If Not _workPageForm Is Nothing Then
            _workPageForm.WorkPageClosing()
        End If
    End Sub

    Public ReadOnly Property WorkPageForm() As WorkPageFormBase
        Get
            Return _workPageForm
        End Get
    End Property

    Public ReadOnly Property AssessItemKey() As Belsara.FixedDataObjects.AssessItemKeys
        Get
            Return _assessItemKey
        End Get
    End Property

    ''' <summary>
    ''' Lets other code see that Activate is still running for this page.
    ''' </summary>
    Public ReadOnly Property IsActivating() As Boolean
        Get
            Return _activating
        End Get
    End Property

End Class
End Namespace
