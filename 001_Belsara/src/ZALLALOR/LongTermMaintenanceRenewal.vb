' Edits the shared drain pipe renewal measures on the long-term maintenance page. It is a set of
' check boxes plus a description panel, loaded from and stored to the document's
' LongTermMaintenance section. RefreshPage fills the boxes through SetData, and StorePage writes
' them back as "True" flags. A not-applicable box overrides every other entry, and each of two
' parent boxes gates its own three sub-boxes. Changing the not-applicable box or either parent
' runs RefleshVisibleState, which resizes and restacks the block panels. Before a container menu
' button acts, OnContainerBeforeMenuButtonClick can cancel the click, and the description panel
' moves into the container's shared area when the main maintenance control reports that this
' page's tab was clicked.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' Detail page driven by the LongTermMaintenance control held in _mainMaintenanceForm, whose
''' TabPageClicked event decides when this page attaches its description panel.
''' </summary>
Public Class LongTermMaintenanceRenewal
    Inherits LongTermWorkPageFormBase

    ''' <summary>
    ''' メインのメンテナンス管理コントロール
    ''' </summary>
    Private WithEvents _mainMaintenanceForm As LongTermMaintenance = Nothing

    ''' <summary>
    ''' ３－共用排水管配管設備等－更新のための措置関連コントロールの相互排他管理
    ''' </summary>
    Private WithEvents _pipeRank3CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Runs only the designer setup, so _mainMaintenanceForm stays Nothing, no description tags are
    ''' set and the check group manager is never created.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' 工事予定年月日で初期化
    ''' </summary>
    ''' <param name="root">ルートオブジェクト</param>
    ''' <param name="containerKeyValue">ダイアグラムのキー</param>
    ''' <param name="maintenanceForm">メンテナンス管理コントロール</param>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal maintenanceForm As LongTermMaintenance)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _mainMaintenanceForm = maintenanceForm

        ' Must be set before the next call, which uses this key to look up the page note in
        ' FixedDatas.DisplayItemTypes.
        Me._displayItemKey = WorkPageKeys.長期_維持管理

        'デザインからのコントロールの設定
        InitializeLongTermForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)

        InitializeControlDesignSettings(Me)

        InitializeControlColorSettings()

        ' 表示されているコントロール、非表示のコントロールの状態であったタブインデックスを再設定
        InitializeTabIndex(Me._workAreaPanel)

        '親画面にメニューボタンがクリックされる前イベントをハンドリング
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        '_descriptionPanelにグループキーを設定
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ3

        ' Each description check box and text box carries its item key in Tag, and the panel
        ' carries its group key. This same panel is what LoadDescription, SaveDescription and
        ' ConnectDescription receive.
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.配置図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.平面図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.構造図
        Me._descriptionCheckBox6.Tag = DescriptionItemKeys.設備図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        ' Exclusive is False, so both parent boxes can be checked together. The manager's
        ' CheckedChanged handler re-lays out the page whenever either box changes.
        Me._pipeRank3CheckGroupManager = New CheckGroupManager
        Me._pipeRank3CheckGroupManager.Exclusive = False
        Me._pipeRank3CheckGroupManager.AddItem(Me._pipeRank3CheckBox1)
        Me._pipeRank3CheckGroupManager.AddItem(Me._pipeRank3CheckBox2)

    End Sub


    ''' <summary>
    ''' ワーク領域パネル
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel As Panel
        Get
            Return Me._workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' 共用排水管、更新の基本措置－排水管の設置位置関連コントロールの変更前
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        ' Validation is skipped entirely when not-applicable is checked, which matches StorePage
        ' ignoring every other box in that case.
        If Me._notApplicableCheckBox.Checked = False Then
            ' A checked parent requires all three sub-boxes, and the first unchecked one in order
            ' 1, 2, 3 is picked. For example, with sub-boxes 1 and 3 checked and 2 unchecked, box
            ' 2 receives focus and the message.
            If Me._pipeRank3CheckBox1.Checked = True Then
                Dim checkBox As Control = Nothing
                If Me._constructionCheckBox1.Checked = False Then
                    checkBox = Me._constructionCheckBox1
                ElseIf Me._constructionCheckBox2.Checked = False Then
                    checkBox = Me._constructionCheckBox2
                ElseIf Me._constructionCheckBox3.Checked = False Then
                    checkBox = Me._constructionCheckBox3
                End If
                If checkBox IsNot Nothing Then
                    ' Setting cancel stops the container's menu action. Return means a click shows
                    ' at most one message, and the second group is examined only when the first
                    ' group passes.
                    cancel = True
                    checkBox.Focus()
                    MessageBox.Show("切断工事等軽減措置を全てチェックしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
            ' Same rule for the second parent: all three increase sub-boxes must be checked.
            If Me._pipeRank3CheckBox2.Checked = True Then
                Dim checkBox As Control = Nothing
                If Me._increaseCheckBox1.Checked = False Then
                    checkBox = Me._increaseCheckBox1
                ElseIf Me._increaseCheckBox2.Checked = False Then
                    checkBox = Me._increaseCheckBox2
                ElseIf Me._increaseCheckBox3.Checked = False Then
                    checkBox = Me._increaseCheckBox3
                End If
                If checkBox IsNot Nothing Then
                    cancel = True
                    checkBox.Focus()
                    MessageBox.Show("増設更新対応措置を全てチェックしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' メインメンテナンス管理コントロールのタブクリック
    ''' </summary>
    Private Sub _mainMaintenanceForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainMaintenanceForm.TabPageClicked
        ' The main control raises this for whichever detail page was clicked, so a page attaches
        ' its description panel only when it is the one selected.
        If selectedDetailForm Is Me Then
            '説明入力パネルをコンテナに接続
            ConnectDescription(Me._descriptionPanel)
        End If
    End Sub

    ''' <summary>
    ''' ロード
    ''' </summary>
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '現在のドキュメントからコンテナのフォームを取得
        Me._containerForm = DirectCast(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)

        '親画面にメニューボタンがクリックされる前イベントをハンドリング
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

    ''' <summary>
    ''' チェックグループの変更
    ''' </summary>
    Private Sub OnCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _pipeRank3CheckGroupManager.CheckedChanged
        '表示状態を更新
        RefleshVisibleState()
    End Sub

    ''' <summary>
    ''' 該当なしチェックボックス変更
    ''' </summary>
    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        '表示状態を更新
        RefleshVisibleState()
    End Sub

    ''' <summary>
    ''' 入力コントロールのオブジェクト間の配色設定
    ''' </summary>
    Private Sub InitializeControlColorSettings()


        ' The display item header and the column headers are passed as two separate arrays.
        InitializeLongTermColorSettings( _
              New Control() {Me._displayItemHeaderLabel1} _
            , New Control() {Me._headerLabel1, Me._headerLabel2, Me._headerLabel3, Me._headerLabel4, Me._headerLabel5} _
        )
    End Sub

    ''' <summary>
    ''' 簡易入力ドキュメントからコントロールのテキスト値を設定します。
    ''' </summary>
    Private Sub SetData()

        ' Only ever sets Checked to True. A False flag leaves the box as it already was.
        With _document.LongTermMaintenance

            ' When not-applicable is stored, no other flag and no description is loaded.
            If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_該当なし) Then
                Me._notApplicableCheckBox.Checked = True
            Else
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_コンクリート内埋込配管) Then
                    Me._drainPipeCheckBox1.Checked = True
                End If

                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_埋設管上のコンクリート打設) Then
                    Me._drainPipeCheckBox2.Checked = True
                End If

                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_共用部) Then
                    Me._sidePipeCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路) Then
                    Me._sidePipeCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他_ただし書き規定適用) Then
                    Me._sidePipeCheckBox3.Checked = True
                End If
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_専用部分に立ち入らずに更新) Then
                    Me._drainPipePositionCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_ただし書き規定適用) Then
                    Me._drainPipePositionCheckBox2.Checked = True
                End If

                ' Sub-flags are read only when their parent flag is set, mirroring how StorePage
                ' writes them.
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置) Then
                    Me._pipeRank3CheckBox1.Checked = True

                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管切断工事軽減) Then
                        Me._constructionCheckBox1.Checked = True
                    End If
                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_専用排水管接続替え容易) Then
                        Me._constructionCheckBox2.Checked = True
                    End If
                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管作業空間確保) Then
                        Me._constructionCheckBox3.Checked = True
                    End If
                End If
                If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置) Then
                    Me._pipeRank3CheckBox2.Checked = True

                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等) Then
                        Me._increaseCheckBox1.Checked = True
                    End If
                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_専用排水管接続替え容易) Then
                        Me._increaseCheckBox2.Checked = True
                    End If
                    If .GetBoolValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_共用排水管作業空間確保) Then
                        Me._increaseCheckBox3.Checked = True
                    End If
                End If

                ' The description is loaded only in the applicable branch, matching StorePage.
                Me.LoadDescription(Me._descriptionPanel, _document.LongTermMaintenance)
            End If

        End With

    End Sub


    ''' <summary>
    ''' Moves the panel into the container's shared DescriptionContainer. If it is already parented
    ''' there, nothing is resized, repositioned or made visible again.
    ''' </summary>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        If container.Parent IsNot Me._mainMaintenanceForm.ContainerForm.DescriptionContainer Then
            container.Parent = Me._mainMaintenanceForm.ContainerForm.DescriptionContainer

            Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Height = container.Height
            ' Bottom-aligns the container inside the split container's first panel while keeping
            ' its current left. Its top is Panel1's client height minus the container height; for
            ' example, 600 - 150 gives a top of 450.
            Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Location = New System.Drawing.Point(Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Left, Me._mainMaintenanceForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Height)

            ' Docking after the resize makes the panel fill a container that was sized to the
            ' panel's own height.
            container.Dock = DockStyle.Fill

            ' Hidden when not-applicable is checked, the same rule RefleshVisibleState applies.
            container.Visible = Not Me._notApplicableCheckBox.Checked
        End If
    End Sub

    ''' <summary>
    ''' フォームの初期化
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        ' Scrolls back to the top. RefleshVisibleState then saves and restores this top value
        ' around its layout pass.
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        '表示状態を更新
        RefleshVisibleState()
    End Sub

    ''' <summary>
    ''' フォームの更新
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        '簡易入力ドキュメントからコントロールのテキスト値を設定します。
        Call SetData()

        ' SetData has already run, so this reset and the layout below reflect the loaded boxes.
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        '表示状態を更新
        RefleshVisibleState()
    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        Dim descripsionContainer As Control = Me._descriptionPanel

        ' The panel is detached from the shared container before its contents are saved.
        ReleaseDescription(descripsionContainer)

        ' On closing, the description is saved whether or not not-applicable is checked, unlike
        ' StorePage.
        SaveDescription(descripsionContainer, _document.LongTermMaintenance)

    End Sub

    ''' <summary>
    ''' フォームの保存
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        ' Writes only "True" strings, and only for checked boxes. An unchecked box writes nothing,
        ' so this method never clears a key already set in the document.
        Dim document As Belsara.DocumentObjects.DocumentLongTermMaintenance = _document.LongTermMaintenance
        With document

            ' Not-applicable wins: when it is checked, no other box and no description is stored,
            ' even if boxes underneath are still checked.
            If Me._notApplicableCheckBox.Checked Then
                .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_該当なし, "True")
            Else
                If Me._drainPipeCheckBox1.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_コンクリート内埋込配管, "True")
                End If

                If Me._drainPipeCheckBox2.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_埋設管上のコンクリート打設, "True")
                End If

                If Me._sidePipeCheckBox1.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_共用部, "True")
                End If
                If Me._sidePipeCheckBox2.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路, "True")
                End If
                If Me._sidePipeCheckBox3.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_横主管の設置位置等_人通孔その他_ただし書き規定適用, "True")
                End If
                If Me._drainPipePositionCheckBox1.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_専用部分に立ち入らずに更新, "True")
                End If
                If Me._drainPipePositionCheckBox2.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_排水管設置位置_ただし書き規定適用, "True")
                End If

                ' Sub-flags are written only under a checked parent, so a checked sub-box whose
                ' parent is off is dropped.
                If Me._pipeRank3CheckBox1.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置, "True")

                    If Me._constructionCheckBox1.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管切断工事軽減, "True")
                    End If
                    If Me._constructionCheckBox2.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_専用排水管接続替え容易, "True")
                    End If
                    If Me._constructionCheckBox3.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_切断工事等軽減措置_共用排水管作業空間確保, "True")
                    End If
                End If
                If Me._pipeRank3CheckBox2.Checked Then
                    .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置, "True")

                    If Me._increaseCheckBox1.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等, "True")
                    End If
                    If Me._increaseCheckBox2.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_専用排水管接続替え容易, "True")
                    End If
                    If Me._increaseCheckBox3.Checked Then
                        .SetValue(DocumentLongTermMaintenanceKeys.更新対策_共用排水管_増設更新対応措置_共用排水管作業空間確保, "True")
                    End If
                End If
                ' Saved only in the applicable branch, the counterpart of the LoadDescription call
                ' in SetData.
                SaveDescription(Me._descriptionPanel, _document.LongTermMaintenance)
            End If
        End With


    End Sub

    ''' <summary>
    ''' 表示状態を更新
    ''' </summary>
    Private Sub RefleshVisibleState()

        ' Does nothing while PageResetting is true. ResetPage and RefreshPage call this again at
        ' their end.
        If Me.PageResetting() Then Exit Sub

        Dim nextTop As Integer

        ' Panels to show, in top-to-bottom order. They are stacked in exactly this order below the
        ' not-applicable box.
        Dim active As New Generic.List(Of Control)

        If Not Me._notApplicableCheckBox.Checked Then
            active.Add(Me._blockPipePanel)
            active.Add(Me._blockRenewalPanel)

            If Me._pipeRank3CheckBox1.Checked Then
                ' Heights clip the inner content. With the parent checked, the panel reaches 5
                ' pixels past its group box, so the sub-boxes show. With it unchecked, the panel
                ' ends 1 pixel below the parent box, hiding the group box without changing its
                ' Visible.
                Me._blockConstructionPanel.Height = Me._constructionGroupBox.Bottom + 5
            Else
                Me._blockConstructionPanel.Height = Me._pipeRank3CheckBox1.Bottom + 1
            End If
            If Me._pipeRank3CheckBox2.Checked Then
                Me._blockIncreasePanel.Height = Me._increaseGroupBox.Bottom + 5
            Else
                Me._blockIncreasePanel.Height = Me._pipeRank3CheckBox2.Bottom + 5
            End If
            ' The increase panel follows the construction panel. Its top is the construction
            ' bottom plus the construction panel's bottom margin plus the increase panel's own top
            ' margin.
            Me._blockIncreasePanel.Location = New Point(Me._blockIncreasePanel.Left, Me._blockConstructionPanel.Bottom + Me._blockConstructionPanel.Margin.Bottom + Me._blockIncreasePanel.Margin.Top)

            ' The outer group box grows to 6 pixels below the increase panel, and the renewal
            ' panel to 2 pixels below the group box, so the outer frame tracks the inner heights.
            Me._renewalGroupBox.Height = Me._blockIncreasePanel.Bottom + 6
            Me._blockRenewalPanel.Height = Me._renewalGroupBox.Bottom + 2

            ' The description panel follows the same not-applicable rule as the block panels.
            Me._descriptionPanel.Visible = True
        Else
            Me._descriptionPanel.Visible = False
        End If

        'パネル領域のスクロール位置（サイズ変更されると大幅に変わってしまう為、
        'とりあえず保持しておく
        Me._workAreaPanel.SuspendLayout()
        ' The scroll value is saved before AutoScroll is turned off and the panels move, then
        ' restored at the end.
        Dim workAreaPanelVerticalScrollValue As Integer = Me._workAreaPanel.VerticalScroll.Value

        Me._workAreaPanel.AutoScroll = False
        Me._workAreaPanel.Refresh()

        ' Stacking starts below the not-applicable box. For example, a box bottom of 30 with
        ' bottom margin 3 gives nextTop 33. A panel with top margin 3 lands at 36, and at height
        ' 100 it ends at 136, giving the next nextTop 136 plus its bottom margin.
        nextTop = Me._notApplicableCheckBox.Bottom + Me._notApplicableCheckBox.Margin.Bottom

        For Each control As Control In active
            control.Visible = True
            control.Location = New System.Drawing.Point(0, nextTop + control.Margin.Top)
            nextTop = control.Bottom + control.Margin.Bottom
        Next

        ' Only direct children of the work area are scanned. Any Panel whose name contains
        ' "_block" and is not in active is hidden, so with not-applicable checked both block
        ' panels disappear.
        For Each workAreaControl As Control In Me._workAreaPanel.Controls

            If TypeOf workAreaControl Is Panel AndAlso workAreaControl.Name.IndexOf("_block") >= 0 Then
                '"_block"が含まれている名前の場合にpanelをコンテナとしている見做し、それらは全てチェック対象
                If Not active.Contains(workAreaControl) Then
                    workAreaControl.Visible = False
                End If
            End If
        Next

        ' AutoScroll is switched back on only after all moves, and the saved value is restored
        ' before layout resumes.
        Me._workAreaPanel.AutoScroll = True

        Me._workAreaPanel.VerticalScroll.Value = workAreaPanelVerticalScrollValue
        Me._workAreaPanel.ResumeLayout(True)

    End Sub


End Class
End Namespace
