' Provides the long-term maintenance page for shared piping: a set of check boxes, a "not
' applicable" box and a panel of description-document items, all tied to the document's
' LongTermMaintenance object. RefreshPage copies saved flags into the check boxes with SetData and
' then lays the page out. StorePage writes the checked boxes back as "True" values, and
' WorkPageClosing saves the description items. RefleshVisibleState stacks the block panels under
' the "not applicable" box, or hides them and the description panel when that box is checked. The
' parent LongTermMaintenance form raises TabPageClicked, which moves the description panel into
' the container form's shared DescriptionContainer.
Namespace ZALLALOR
Public Class LongTermMaintenanceShared

#Region "コンストラクタ"

    Public Sub New()
        ' この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the page for a given root and container key and keeps the parent maintenance form.
    ''' The heading text is the Note of the display item looked up by WorkPageKeys.長期_維持管理, so
    ''' changing that key changes the caption.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal maintenanceForm As LongTermMaintenance)
        MyBase.New(root, containerKeyValue)
        ' この呼び出しは , Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' The field is declared WithEvents, so assigning it here attaches the Handles clause for
        ' TabPageClicked. Until this line runs, tab clicks on the parent form do not reach this
        ' page.
        Me._mainMaintenanceForm = maintenanceForm

        ' 親画面のDisplayItemKeyを設定する
        Me._displayItemKey = WorkPageKeys.長期_維持管理

        '自身のDisplayItem
        Dim displayItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.DisplayItemTypes, WorkPageKeys) = Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me._displayItemKey)

        '見出し文字の設定
        Me.InitializeLongTermForm(displayItem.Note, Me._workAreaPanel)

        ' Design settings run before colours and tab order, which then adjust the same controls.
        Me.InitializeControlDesignSettings(Me)

        ' 画面のコントロールの表示色を設定する
        InitializeControlColorSettings()

        ' 画面のコントロールのタブオーダーを設定する
        Me.InitializeTabIndex(Me._workAreaPanel)

        ' Subscribes the base container form to the menu-button event. The Load handler looks the
        ' container up again from the active document and subscribes the handler a second time.
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        ' 記載図書の設定
        Me._descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ2
        ' Each description control's Tag pairs it with a description item key, and the panel above
        ' carries the group key. Changing a Tag changes which item that control stands for.
        Me._descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.仕様書
        Me._descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.配置図
        Me._descriptionCheckBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.平面図
        Me._descriptionCheckBox4.Tag = Belsara.DocumentObjects.DescriptionItemKeys.矩計図
        Me._descriptionCheckBox5.Tag = Belsara.DocumentObjects.DescriptionItemKeys.構造図
        Me._descriptionCheckBox6.Tag = Belsara.DocumentObjects.DescriptionItemKeys.設備図
        ' The two text boxes take the free-text items その他 and その他2 rather than check states.
        Me._descriptionTextBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他2
    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Exposes the scrolling work area that holds the block panels. RefleshVisibleState positions
    ''' those panels inside it.
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return Me._workAreaPanel
        End Get
    End Property

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' 表示されているTabPageが変更された時に記載図書の編集対象を
    ''' 再接続します。
    ''' </summary>
    ''' <param name="selectedDetailForm"></param>
    ''' <remarks></remarks>
    Private Sub _mainMaintenanceForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainMaintenanceForm.TabPageClicked
        ' The parent raises this event for whichever detail page was selected, so only the page
        ' that was clicked reconnects its own description panel.
        If (selectedDetailForm Is Me) Then
            Me.ConnectDescription(Me._descriptionPanel)
        End If
    End Sub

    ' フォームのロード処理
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CType throws InvalidCastException if the container registered under
        ' WorkPageContainerKeys.長期 is not a LongTermContainer.
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

    ' 「該当なし」チェックボックスのチェック状態変化
    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        ' Any change to the "not applicable" box re-runs the layout. Setting Checked in SetData
        ' therefore also triggers it, but only when the value actually changes.
        Me.RefleshVisibleState()
    End Sub

#End Region

#Region "メソッド (Initialize)"

    ''' <summary>
    ''' 画面のコントロールの表示色を設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeControlColorSettings()
        ' The page has one list-button label and seven header labels; both arrays are handed to
        ' the shared long-term colour routine.
        Dim listButtonControls() As Control = {Me._displayItemHeaderLabel1}
        Dim headerColoredControls() As Control = { _
                                                Me._headerLabel1, _
                                                Me._headerLabel2, _
                                                Me._headerLabel3, _
                                                Me._headerLabel4, _
                                                Me._headerLabel5, _
                                                Me._headerLabel6, _
                                                Me._headerLabel7}
        Me.InitializeLongTermColorSettings(listButtonControls, headerColoredControls)
    End Sub

#End Region

#Region "メソッド (SetData)"

    ''' <summary>
    ''' Documentからデータをセットします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        ' Loads the saved flags into the form. When the "not applicable" flag is set, no other
        ' flag and no description item is read.
        Dim longTermMaintenance As Belsara.DocumentObjects.DocumentLongTermMaintenance = Me._document.LongTermMaintenance
        If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_該当なし)) Then
            ' 該当なし
            Me._notApplicableCheckBox.Checked = True
        Else
            ' Each flag only ever sets its box to checked. A box whose flag is false keeps
            ' whatever state it already had, because nothing in this method clears it.
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_コンクリート内埋め込み配管)) Then
                Me._commonPipeCheckBox.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_地中埋設管_埋設管上のコンクリート打設)) Then
                Me._undergroundCheckBox.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_共用立管の掃除口)) Then
                Me._pipeCleaningCheckBox1.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_横主管の掃除口)) Then
                Me._pipeCleaningCheckBox2.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管点検口_主要接合部等の点検措置)) Then
                Me._inspectJointCheckBox.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_内面の仕様)) Then
                Me._pipePropertyCheckBox1.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_設置状態)) Then
                Me._pipePropertyCheckBox2.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_設置位置)) Then
                Me._sidePipeCheckBox1.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路)) Then
                Me._sidePipeCheckBox2.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路_ただし書き規定適用)) Then
                Me._sidePipeCheckBox3.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_設置位置)) Then
                Me._pipeRepairCheckBox1.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_補修措置)) Then
                Me._pipeRepairCheckBox2.Checked = True
            End If
            If (longTermMaintenance.GetBoolValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_ただし書き規定適用)) Then
                Me._pipeRepairCheckBox3.Checked = True
            End If

            ' 記載図書
            Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)
        End If

        longTermMaintenance = Nothing
    End Sub

#End Region

#Region "メソッド (ConnectDescription)"

    ''' <summary>
    ''' 記載図書コントロールを編集対象のコントロール下に接続します
    ''' </summary>
    ''' <param name="container"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        ' The guard makes repeated tab clicks cheap: sizing and placement run only when the panel
        ' is not already inside the shared container.
        If Not (container.Parent Is Me._mainMaintenanceForm.ContainerForm.DescriptionContainer) Then
            container.Parent = Me._mainMaintenanceForm.ContainerForm.DescriptionContainer
            Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Height = container.Height
            ' Anchors the shared container to the bottom of Panel1 of the split container. For
            ' example, with a client height of 600 and a panel height of 150, the container's top
            ' becomes 450 while its left stays unchanged.
            Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Location = New Point(Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Left, Me._mainMaintenanceForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainMaintenanceForm.ContainerForm.DescriptionContainer.Height)
            container.Dock = DockStyle.Fill
            ' Mirrors RefleshVisibleState, so the moved panel stays hidden while "not applicable"
            ' is checked.
            container.Visible = Not Me._notApplicableCheckBox.Checked
        End If
    End Sub

#End Region

#Region "メソッド (Override)"

    ''' <summary>
    ''' ページを初期化します
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ResetPage()
        ' The base reset runs first. The page then scrolls to the top and lays out again.
        ' RefleshVisibleState does nothing while PageResetting is true.
        MyBase.ResetPage()

        ' 上部にスクロール
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        ' 表示状態を更新
        Me.RefleshVisibleState()
    End Sub

    ''' <summary>
    ''' ページに表示する情報を更新します
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()


        ' The order matters here. Data must be loaded before layout, because the layout depends on
        ' the "not applicable" state that SetData may have just set.
        MyBase.RefreshPage()

        ' データをセット
        Me.SetData()

        ' 上部にスクロール
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        ' 表示状態を更新
        Me.RefleshVisibleState()
    End Sub

    ''' <summary>
    ''' ページを閉じます
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        ' The base closing runs first, and then the description panel goes through
        ' ReleaseDescription and SaveDescription in that order. Unlike StorePage, this save runs
        ' even when "not applicable" is checked.
        MyBase.WorkPageClosing()

        '' 記載図書を保存
        Me.ReleaseDescription(Me._descriptionPanel)
        Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)
    End Sub

    ''' <summary>
    ''' 画面情報をストアします
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        ' Writes only "True" values. Keys for unchecked boxes are not written by this method.
        MyBase.StorePage()

        Dim longTermMaintenance As Belsara.DocumentObjects.DocumentLongTermMaintenance = Me._document.LongTermMaintenance

        ' When "not applicable" is checked, only that key is stored; the individual boxes and the
        ' description items are skipped.
        If (Me._notApplicableCheckBox.Checked) Then
            ' 該当なし
            longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_該当なし, "True")
        Else
            ' Each box maps one-to-one to the key that SetData reads, so adding a box means adding
            ' a matching branch in both methods.
            If (Me._commonPipeCheckBox.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_コンクリート内埋め込み配管, "True")
            End If
            If (Me._undergroundCheckBox.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_地中埋設管_埋設管上のコンクリート打設, "True")
            End If
            If (Me._pipeCleaningCheckBox1.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_共用立管の掃除口, "True")
            End If
            If (Me._pipeCleaningCheckBox2.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_共用排水管_横主管の掃除口, "True")
            End If
            If (Me._inspectJointCheckBox.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管点検口_主要接合部等の点検措置, "True")
            End If
            If (Me._pipePropertyCheckBox1.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_内面の仕様, "True")
            End If
            If (Me._pipePropertyCheckBox2.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_排水管の性状等_設置状態, "True")
            End If
            If (Me._sidePipeCheckBox1.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_設置位置, "True")
            End If
            If (Me._sidePipeCheckBox2.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路, "True")
            End If
            If (Me._sidePipeCheckBox3.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_横主管の設置位置_到達経路_ただし書き規定適用, "True")
            End If
            If (Me._pipeRepairCheckBox1.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_設置位置, "True")
            End If
            If (Me._pipeRepairCheckBox2.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_補修措置, "True")
            End If
            If (Me._pipeRepairCheckBox3.Checked) Then
                longTermMaintenance.SetValue(Belsara.DocumentObjects.DocumentLongTermMaintenanceKeys.維持管理_共用配管_配管補修の措置_ただし書き規定適用, "True")
            End If

            ' 記載図書を保存
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermMaintenance)
        End If

        longTermMaintenance = Nothing

    End Sub

#End Region

#Region "メソッド (Private)"

    ''' <summary>
    ''' 表示状態を更新します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefleshVisibleState()
        ' PageResettingの間は命令を受け付けない
        If Me.PageResetting Then Return

        ' y is the running top edge used to stack panels. xScrollPosition holds the vertical
        ' scroll value so it can be restored after the layout.
        Dim y As Integer
        ' Kept separately because turning AutoScroll off and back on may reset the scroll value.
        Dim xScrollPosition As Integer

        ' 次に表示するコントロールを登録するリスト
        Dim nextVisibleList As New List(Of Control)

        ' Only the main block and the rank-3 block can be shown, in that order; the list order is
        ' the vertical stacking order.
        If Not Me._notApplicableCheckBox.Checked Then
            ' 該当なしがチェックされていない場合
            nextVisibleList.Add(Me._blockMainPanel)
            nextVisibleList.Add(Me._blockRank3Panel)

            ' 記載図書を表示
            Me._descriptionPanel.Visible = True
        Else
            ' 該当なしがチェックされている場合は記載図書を非表示
            Me._descriptionPanel.Visible = False
        End If

        ' 描画をロック
        Me._workAreaPanel.SuspendLayout()

        ' 表示更新のため、一時的に強制スクロールバーをオフする
        xScrollPosition = Me._workAreaPanel.VerticalScroll.Value
        ' Auto-scroll is turned off and the panel is redrawn before positioning. This means
        ' Location values are set against the unscrolled origin and not shifted by the current
        ' scroll offset.
        Me._workAreaPanel.AutoScroll = False
        Me._workAreaPanel.Refresh()

        ' 該当なしチェックボックスの下端から表示を始める
        y = Me._notApplicableCheckBox.Bottom + Me._notApplicableCheckBox.Margin.Bottom

        ' 表示するコントロールを順に配置する
        For Each c As Control In nextVisibleList
            ' 表示する
            c.Visible = True

            ' 表示が必要なコントロールの座標を指定
            c.Location = New Point(0, y + c.Margin.Top)

            ' 次に表示するY座標を算出する
            y = c.Bottom + c.Margin.Bottom
        Next

        ' 表示コントロールの判定
        For Each c As Control In Me._workAreaPanel.Controls
            ' BlockPanelクラスの場合、名前に_blockを含む
            If TypeOf c Is Panel AndAlso c.Name.IndexOf("_block") >= 0 Then
                ' Any Panel whose name contains "_block" and is not in the list is hidden. A block
                ' panel named without "_block" would never be hidden here.
                If Not nextVisibleList.Contains(c) Then
                    c.Visible = False
                End If
            End If
        Next

        ' スクロールバーをもとに戻す
        Me._workAreaPanel.AutoScroll = True
        ' Restores the scroll value saved before layout. Worked example: if the "not applicable"
        ' box ends at 40 with a bottom margin of 3, y starts at 43. A main panel with a top margin
        ' of 3 is placed at 46, and with a height of 200 and a bottom margin of 3, the rank-3
        ' panel starts from 249 plus its own top margin.
        Me._workAreaPanel.VerticalScroll.Value = xScrollPosition

        ' 描画のロックを解除
        Me._workAreaPanel.ResumeLayout(True)
    End Sub

#End Region

#Region "メンバ変数"

    ''' <summary>
    ''' 親メンテナンスフォーム
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _mainMaintenanceForm As LongTermMaintenance = Nothing

#End Region

End Class
End Namespace
