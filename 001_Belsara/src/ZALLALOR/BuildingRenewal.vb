' Edits the building renewal section of the active document through check boxes: one of three
' exclusive rank boxes, pipe items for rank 2 and up, two rank-3 options each with three
' sub-checks, standpipe positions, and attached documents. On refresh, SetData copies document
' values into the controls. StorePage clears the section and writes back only the checked items
' that the current rank and not-applicable state allow. ReflectionRank shows, hides and stacks the
' block panels whenever the rank, a rank-3 option or the not-applicable box changes. Before the
' building container's menu button acts, a hook hooked up in the Load handler cancels it if a
' checked rank-3 option lacks any of its sub-checks.
Imports System.Collections.Generic
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Namespace ZALLALOR
Public Class BuildingRenewal
    Inherits BuildingWorkPageFormBase

    ''' <summary>
    ''' 等級チェックグループマネージャ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private WithEvents _rankCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' 等級3の長期優良住宅化リフォームチェックグループマネージャ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private WithEvents _pipeRank3CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Holds the rank computed by the most recent full ReflectionRank pass; 0 means no rank box was
    ''' checked.
    ''' </summary>
    Private _lastRank As Integer = 0

    ''' <summary>
    ''' コンストラクタ１
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Only builds the designer controls; the document binding, tags and both check group
        ' managers are set up by the other constructor.
        Call InitializeComponent()
    End Sub


    ''' <summary>
    ''' コンストラクタ２
    ''' </summary>
    ''' <param name="root"></param>
    ''' <param name="containerKeyValue"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ActiveBuildingDocument = _root.ActiveDocument.BuildingFire

        '表示項目をセット
        _displayItemKey = WorkPageKeys.住棟_更新対策
        ' _displayItemKey is assigned first because its Note from FixedDatas.DisplayItemTypes is
        ' passed into the form initialisation here.
        Call InitializeBuildingForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        '各コントロールの初期設定
        Call InitializeControlDesignSettings(Me)

        'タブオーダー
        Call InitializeTabIndex(_workAreaPanel)

        '添付図書タグ設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each Tag ties a control to its DescriptionItemKeys entry under the panel's group key;
        ' the panel itself is what the Load, Save, Connect and Release description helpers
        ' receive.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.配置図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox5.Tag = DescriptionItemKeys.構造図
        _descriptionCheckBox6.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        '等級用チェックグループマネージャ
        _rankCheckGroupManager = New CheckGroupManager
        ' The rank is later read back with CInt on the checked box's Tag, and FindTag matches the
        ' stored rank, so each box's Tag must convert to its rank number.
        _rankCheckGroupManager.AddItem(_rankCheckBox1)
        _rankCheckGroupManager.AddItem(_rankCheckBox2)
        _rankCheckGroupManager.AddItem(_rankCheckBox3)

        '等級3の長期優良住宅化リフォームチェックグループマネージャ
        _pipeRank3CheckGroupManager = New CheckGroupManager
        ' Non-exclusive so both rank-3 options can be checked together; the manager is used for
        ' its CheckedChanged event, which drives ReflectionRank.
        _pipeRank3CheckGroupManager.Exclusive = False
        _pipeRank3CheckGroupManager.AddItem(_pipeRank3CheckBox1)
        _pipeRank3CheckGroupManager.AddItem(_pipeRank3CheckBox2)

        'ブロック表示設定
        Call ReflectionRank()

        '既定のヘルプトピックを設定
        root.SetHelpTopic(Me, HelpTopicIDs.更新対策_共用排水管_住棟)

    End Sub

    ''' <summary>
    ''' Sets the ByRef cancel flag to stop the container's menu action while a checked rank-3 option
    ''' is incomplete; at most one message is shown per click.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick( _
                    ByRef cancel As Boolean)

        ' ReflectionRank unchecks both options whenever rank is below 3 or not-applicable is
        ' checked, so this check only has effect at rank 3.
        If _pipeRank3CheckBox1.Checked Then
            ' The first unchecked sub-box in order 1, 2, 3 is focused; for example with boxes 1
            ' and 3 checked, box 2 receives focus.
            Dim errCnt As Control = Nothing
            If Not _constructionCheckBox1.Checked Then
                errCnt = _constructionCheckBox1
            ElseIf Not _constructionCheckBox2.Checked Then
                errCnt = _constructionCheckBox2
            ElseIf Not _constructionCheckBox3.Checked Then
                errCnt = _constructionCheckBox3
            End If

            If errCnt IsNot Nothing Then
                cancel = True
                errCnt.Focus()
                Call MessageBox.Show("切断工事等軽減措置を全てチェックしてください。", _
                    Application.ProductName, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
                ' Leaves before the second option is checked, so the user fixes one group at a
                ' time.
                Exit Sub
            End If

        End If
        If _pipeRank3CheckBox2.Checked Then
            Dim errCnt As Control = Nothing
            If Not _increaseCheckBox1.Checked Then
                errCnt = _increaseCheckBox1
            ElseIf Not _increaseCheckBox2.Checked Then
                errCnt = _increaseCheckBox2
            ElseIf Not _increaseCheckBox3.Checked Then
                errCnt = _increaseCheckBox3
            End If

            If errCnt IsNot Nothing Then
                cancel = True
                errCnt.Focus()
                Call MessageBox.Show("増設更新対応措置を全てチェックしてください。", _
                    Application.ProductName, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' データをセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()

        ' Only ever sets boxes to checked, never clears them, so it relies on the controls
        ' starting unchecked before it runs.
        Dim docData1 = _document.BuildingRenewal

        ' When not-applicable is stored, no rank or pipe item is loaded; only the attached
        ' documents below are.
        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.該当なし) Then
            _notApplicableCheckBox.Checked = True

        Else

            '等級
            Dim rank As Integer = docData1.GetIntValue(DocumentBuildingRenewalKeys.等級)
            ' If no rank box has a Tag matching the stored rank, the lookup returns Nothing and
            ' every rank box stays unchecked.
            Dim targetCheck As CheckBox = _rankCheckGroupManager.FindTag(rank, True)
            If targetCheck IsNot Nothing Then
                targetCheck.Checked = True
            End If

            ' The same rank gates as StorePage: pipe items for ranks 2 and 3, rank-3 options only
            ' at 3, so loading restores exactly what was written.
            If rank > 1 Then

                If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_コンクリート内埋込配管) Then _drainPipeCheckBox1.Checked = True
                If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_埋設管上のコンクリート打設) Then _drainPipeCheckBox2.Checked = True
                If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_共用部) Then _sidePipeCheckBox1.Checked = True
                If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路) Then _sidePipeCheckBox2.Checked = True
                If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_排水管設置位置_専用部分に立ち入らずに更新) Then _drainPipePositionCheckBox.Checked = True

                If rank = 3 Then
                    ' Sub-checks are read only under their parent flag, matching StorePage, which
                    ' writes them only when the parent option is checked.
                    If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置) Then
                        _pipeRank3CheckBox1.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管切断工事軽減) Then _constructionCheckBox1.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_専用排水管接続替え容易) Then _constructionCheckBox2.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管作業空間確保) Then _constructionCheckBox3.Checked = True
                    End If
                    If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置) Then
                        _pipeRank3CheckBox2.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等) Then _increaseCheckBox1.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_専用排水管接続替え容易) Then _increaseCheckBox2.Checked = True
                        If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_共用排水管作業空間確保) Then _increaseCheckBox3.Checked = True
                    End If
                End If
            End If

            ' Standpipe positions are loaded for any rank, mirroring StorePage, which writes them
            ' whenever not-applicable is off.
            If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分) Then _standCheckBox1.Checked = True
            If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部) Then _standCheckBox2.Checked = True
            If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー) Then _standCheckBox3.Checked = True
            If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部) Then _standCheckBox4.Checked = True
            If docData1.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_その他) Then _standCheckBox5.Checked = True

        End If

        '添付図書
        Call LoadDescription(_descriptionPanel, _document.BuildingRenewal)

    End Sub

    Public Overrides Sub ResetPage()

        ' ReflectionRank returns at once while PageResetting is set, so the layout is redone here
        ' in a single pass afterwards.
        MyBase.ResetPage()

        'スクロールを先頭に移動
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

        'ブロック表示設定
        Call ReflectionRank()

    End Sub

    ''' <summary>
    ''' 画面をリフレッシュする
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        ' Setting checks in SetData fires handlers that call ReflectionRank repeatedly; the call
        ' below lays out the blocks once against the final state.
        MyBase.RefreshPage()

        'データをセット
        Call SetData()

        'ブロック表示設定
        _workAreaPanel.AutoScroll = False
        ' Turning AutoScroll off and back on drops the panel's current scroll state before the
        ' blocks are repositioned.
        _workAreaPanel.AutoScroll = True
        Call ReflectionRank()

        '添付図書
        Call ConnectDescription(_descriptionPanel)
    End Sub

    ''' <summary>
    ''' ページを閉じる前に行う処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' Releases the attached-document controls before their values are written into the
        ' document section.
        Call ReleaseDescription(_descriptionPanel)
        Call SaveDescription(_descriptionPanel, _document.BuildingRenewal)
    End Sub


    ''' <summary>
    ''' データを保存する
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        Dim docData1 = _document.BuildingRenewal
        ' Clearing first means only True flags remain and a missing key reads as unchecked; for
        ' example switching rank 3 to 2 removes all rank-3 keys.
        docData1.Clear()

        '該当なし
        If _notApplicableCheckBox.Checked Then
            ' With not-applicable checked, this key and the attached documents are the only values
            ' written.
            docData1.SetValue(DocumentBuildingRenewalKeys.該当なし, Boolean.TrueString)
        Else

            Dim rank As Integer = 0
            If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
                ' No checked rank box leaves rank 0, and then no rank key is written at all.
                rank = CInt(_rankCheckGroupManager.CheckedItem.Tag)
            End If
            If rank > 0 Then docData1.SetValue(DocumentBuildingRenewalKeys.等級, rank.ToString)

            ' Uses the same gates as ReflectionRank, so checks on panels hidden for the current
            ' rank are not saved.
            If rank > 1 Then

                If _drainPipeCheckBox1.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_コンクリート内埋込配管, Boolean.TrueString)
                If _drainPipeCheckBox2.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_埋設管上のコンクリート打設, Boolean.TrueString)
                If _sidePipeCheckBox1.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_共用部, Boolean.TrueString)
                If _sidePipeCheckBox2.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_横主管の設置位置等_人通孔その他人が到達できる経路, Boolean.TrueString)
                If _drainPipePositionCheckBox.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_排水管設置位置_専用部分に立ち入らずに更新, Boolean.TrueString)

                If rank = 3 Then
                    If _pipeRank3CheckBox1.Checked Then
                        docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置, Boolean.TrueString)
                        If _constructionCheckBox1.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管切断工事軽減, Boolean.TrueString)
                        If _constructionCheckBox2.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_専用排水管接続替え容易, Boolean.TrueString)
                        If _constructionCheckBox3.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_切断工事等軽減措置_共用排水管作業空間確保, Boolean.TrueString)
                    End If
                    If _pipeRank3CheckBox2.Checked Then
                        docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置, Boolean.TrueString)
                        If _increaseCheckBox1.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_新たな共用排水管空間スリーブ等, Boolean.TrueString)
                        If _increaseCheckBox2.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_専用排水管接続替え容易, Boolean.TrueString)
                        If _increaseCheckBox3.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水管_増設更新対応措置_共用排水管作業空間確保, Boolean.TrueString)
                    End If
                End If

            End If

            ' Standpipe positions are written for any rank, including 0, as long as not-applicable
            ' is unchecked.
            If _standCheckBox1.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分, Boolean.TrueString)
            If _standCheckBox2.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部, Boolean.TrueString)
            If _standCheckBox3.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー, Boolean.TrueString)
            If _standCheckBox4.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部, Boolean.TrueString)
            If _standCheckBox5.Checked Then docData1.SetValue(DocumentBuildingRenewalKeys.共用排水立管位置_その他, Boolean.TrueString)

        End If

        '添付図書
        Call SaveDescription(_descriptionPanel, _document.BuildingRenewal)

    End Sub

    ''' <summary>
    ''' ブロックの表示位置設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReflectionRank()

        ' Skips layout during a page reset; ResetPage calls this again once the base reset is
        ' done.
        If PageResetting Then Exit Sub

        Dim rank As Integer = 0
        If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
            rank = CInt(_rankCheckGroupManager.CheckedItem.Tag)
        End If

        '表示中ブロックコントロール
        Dim blocks As New List(Of Control)

        ' The list order is the vertical stacking order: rank 3 gives pipe, renewal and position
        ' panels; rank 2 gives pipe and position; rank 1 only position; rank 0 none.
        If Not _notApplicableCheckBox.Checked Then
            If rank > 1 Then
                blocks.Add(_blockPipePanel)
                If rank = 3 Then
                    blocks.Add(_blockRenewalPanel)     '等級3の場合
                    '内部ブロックの高さ調整
                    If _pipeRank3CheckBox1.Checked Then
                        ' Each inner block expands to show its group box when its option is
                        ' checked, otherwise it shrinks to end just below its own check box.
                        _blockConstructionPanel.Height = _constructionGroupBox.Bottom + 5
                    Else
                        _blockConstructionPanel.Height = _pipeRank3CheckBox1.Bottom + 1
                    End If
                    If _pipeRank3CheckBox2.Checked Then
                        _blockIncreasePanel.Height = _increaseGroupBox.Bottom + 5
                    Else
                        _blockIncreasePanel.Height = _pipeRank3CheckBox2.Bottom + 5
                    End If
                    ' Heights are set before positions: the increase block is moved under the
                    ' construction block, then the renewal group box and panel grow to wrap it.
                    _blockIncreasePanel.Location = New Point(_blockIncreasePanel.Left, _blockConstructionPanel.Bottom + _blockConstructionPanel.Margin.Bottom + _blockIncreasePanel.Margin.Top)
                    _renewalGroupBox.Height = _blockIncreasePanel.Bottom + 6
                    _blockRenewalPanel.Height = _renewalGroupBox.Bottom + 2
                End If
            End If
            If rank >= 1 Then blocks.Add(_blockPipePositionPanel) '共用排水立管の位置は、全て表示
            ' The attached-document panel is shown whenever not-applicable is unchecked, even when
            ' no rank is chosen.
            _descriptionPanel.Visible = True
        Else
            _descriptionPanel.Visible = False
        End If

        ' Clearing the rank-3 options keeps StorePage and the menu-button check from acting on
        ' options that are hidden from view.
        If rank < 3 OrElse _notApplicableCheckBox.Checked Then
            _pipeRank3CheckBox1.Checked = False
            _pipeRank3CheckBox2.Checked = False
        End If


        '追加ブロック以降の項目について表示位置を再設定
        _workAreaPanel.SuspendLayout()
        ' The scroll offset is saved and AutoScroll turned off so that the new locations below are
        ' measured from the unscrolled top.
        Dim scrollValue As Integer = _workAreaPanel.VerticalScroll.Value
        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()


        If _notApplicableCheckBox.Checked Then
            _rankGroupBox.Visible = False
        Else
            _rankGroupBox.Visible = True
        End If
        ' Stacking starts below the rank group box, using its Bottom even when it is hidden.
        Dim bottom As Integer = _rankGroupBox.Bottom + _rankGroupBox.Margin.Bottom
        For Each cnt In blocks
            cnt.Visible = True
            ' Each block sits at x 0 below the previous one with both margins added: rank box
            ' bottom 100, margin 3, block top margin 3 puts the block at 106; a 200-high block
            ' with bottom margin 3 makes the next start at 309.
            cnt.Location = New Point(0, bottom + cnt.Margin.Top)
            cnt.Width = _workAreaPanel.ClientSize.Width
            bottom = cnt.Bottom + cnt.Margin.Bottom
        Next

        '関与しないブロックを非表示に設定
        For Each ctl As Control In _workAreaPanel.Controls
            ' Only direct children of _workAreaPanel whose Name contains "_block" are hidden, so a
            ' new top-level block panel must follow that naming to be managed here.
            If TypeOf ctl Is Panel AndAlso ctl.Name.IndexOf("_block") >= 0 AndAlso Not blocks.Contains(ctl) Then
                ctl.Visible = False
            End If
        Next
        _workAreaPanel.AutoScroll = True

        ' Restores the saved offset clamped to the new range; a saved 300 with a new Maximum of 50
        ' becomes 50.
        _workAreaPanel.VerticalScroll.Value = Math.Max(_workAreaPanel.VerticalScroll.Minimum, Math.Min(scrollValue, _workAreaPanel.VerticalScroll.Maximum))
        _workAreaPanel.ResumeLayout(True)

        _lastRank = rank

    End Sub

    Private Sub OnCheckGroupManager_CheckedChanged( _
        ByVal sender As Object, _
        ByVal e As CheckGroupManager.CheckedChangedEventArgs) _
        Handles _rankCheckGroupManager.CheckedChanged, _pipeRank3CheckGroupManager.CheckedChanged

        ' Both the rank group and the rank-3 option group share this handler, so any change in
        ' either triggers a full re-layout.
        Call ReflectionRank()

    End Sub

    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        ' Toggling not-applicable hides or shows the rank box and every block.
        Call ReflectionRank()
    End Sub

    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '住棟コンテナフォームのMenuButtonClickイベントをフック
        _containerForm = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub
End Class
End Namespace
