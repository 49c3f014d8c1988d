' A base work page for the 長期 container: the constructor makes sure that container exists and
' caches its LongTermContainer form, and derived pages then call InitializeLongTermForm to wrap
' their own work panel in a scrollable base panel. Edit-mode changes pass through
' BeforeEditModeChange, which can veto them, and then AfterEditModeChange, which rewrites the main
' window's status text. A group combo box is filled from ActiveLongTermDocument's groups and
' owner-drawn with each group's colour, and its selection drives the previous/next and
' register/cancel/remove buttons. Assigning groups to rooms selected in the container's diagram,
' and deleting groups that have no units, both work on that same active document.
Namespace ZALLALOR
''' <summary>
''' The combo box, the group buttons and the register/cancel/remove buttons start as Nothing, and
''' methods such as RefreshGroupComboBox and SetButtonEnabled dereference them without checks, so a
''' derived class must assign them before those methods run.
''' </summary>
Public Class LongTermWorkPageFormBase
    Inherits WorkPageFormBase

    Public Event ActiveGroupChanged(ByVal newGroup As Belsara.DocumentObjects.Group)

    'コンテナーフォーム
    Protected _containerForm As LongTermContainer = Nothing

    'グループ設定の幅
    Protected Const _groupBoxWidth As Integer = 50

    'タイトルラベル
    Protected _titleLabel As Label = Nothing
    'ベースの作業領域パネル
    Protected _baseWorkAreaPanel As Panel = Nothing
    'ドキュメントに関するwork areaの親にあたるパネル。
    Protected WithEvents _documentWorkAreaPanel As Panel = Nothing

    '初期化中かどうか。
    Protected _initializing As Boolean = False

    'タイトル表示
    Protected _titleText As String = String.Empty

    ''' <summary>
    ''' Set to True by InitializeLongTermForm, so derived code can tell whether the base/work panel
    ''' layout has been built.
    ''' </summary>
    Protected _initializeLongTermFormCalled As Boolean = False

    ''' <summary>
    ''' True only while SetActiveGroup is changing the combo selection, and cleared in its Finally
    ''' block, so code reacting to that selection change can tell it apart from a user pick.
    ''' </summary>
    Protected _eventFromContainerForm As Boolean = False


    Protected _visibleGroupButton As Boolean = False

    ''' <summary>
    ''' Source of the groups shown in the combo box and used by SetActiveGroup and
    ''' PerformGroupOptimization; with Nothing the combo stays empty and optimization does nothing.
    ''' </summary>
    Protected WithEvents _activeLongTermDocument As Belsara.DocumentObjects.GroupDocumentBase = Nothing
    Protected _copy4_4Button As Button = Nothing
    Protected WithEvents _activeUnitDocument As Belsara.DocumentObjects.GroupDocumentBase = Nothing

    Protected _summarySeparator As String = "、"

    Private _newGroupMessageLabel As System.Windows.Forms.Label = Nothing

    Protected _groupTitleLabel As System.Windows.Forms.Label = Nothing

    Protected _groupLabel As System.Windows.Forms.Label = Nothing
    Protected _groupComboBox As System.Windows.Forms.ComboBox = Nothing
    Protected _summaryTitleLabel As System.Windows.Forms.Label = Nothing
    Protected _summaryTextBox As System.Windows.Forms.TextBox = Nothing

    Protected _previousGroupButton As System.Windows.Forms.Button = Nothing
    Protected _nextGroupButton As System.Windows.Forms.Button = Nothing
    Protected _setGroupButton As System.Windows.Forms.Button = Nothing

    ''' <summary>
    ''' Declared without initial values; SetButtonEnabled sets Enabled on all three, so they must be
    ''' assigned first.
    ''' </summary>
    Protected _registButton, _cancelButton, _removeButton As Button

    Protected _editMode As EditModeKeys = EditModeKeys.None

    Private _initializeUnitFormCalled As Boolean = False

    Private _groupComboBoxSelectedItemChangeEventCancel As Boolean = False


    ''' <summary>
    ''' Parameterless form: no root is passed, so _containerForm stays Nothing until the
    ''' ContainerForm property resolves it through _root.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' Stays True until InitializeLongTermForm clears it; OnWorkArea_Resize returns at once
        ' while it is True.
        _initializing = True

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The container is created on demand before the lookup below, so the Item call always
        ' finds the 長期 key; the CType then requires its ContainerForm to be a LongTermContainer,
        ' otherwise it throws.
        If Not _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.長期) Then
            '長期のcontainerを追加して表示する。
            _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.長期)
        End If

        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)

    End Sub
    Protected Property InitializeLongTermFormCalled() As Boolean
        Get
            Return _initializeLongTermFormCalled
        End Get
        Set(ByVal value As Boolean)
            _initializeLongTermFormCalled = value
        End Set
    End Property
    Protected Property TitleText() As String
        Get
            Return _titleText
        End Get
        Set(ByVal value As String)
            _titleText = value
        End Set
    End Property
    Protected Property Initializing() As Boolean
        Get
            Return _initializing
        End Get
        Set(ByVal value As Boolean)
            _initializing = value
        End Set
    End Property
    Public ReadOnly Property BaseWorkArea() As System.Windows.Forms.Panel
        Get
            Return _baseWorkAreaPanel
        End Get
    End Property
    Public Property DocumentWorkArea() As Panel
        Get
            Return _documentWorkAreaPanel
        End Get
        Set(ByVal value As Panel)
            _documentWorkAreaPanel = value
        End Set
    End Property


    ''' <summary>
    ''' コンテナーフォーム
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ContainerForm() As LongTermContainer
        Get
            ' Lazy lookup for forms built without the root constructor; it needs _root and an
            ' active document whose container collection already holds the 長期 key.
            If _containerForm Is Nothing Then
                _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
            End If
            Return _containerForm
        End Get
    End Property
    Public Overridable Property EditMode() As EditModeKeys
        Get
            Return _editMode
        End Get
        Set(ByVal value As EditModeKeys)
            ' The cancel flag is passed ByRef so an override of BeforeEditModeChange can set it to
            ' True and keep the old mode; AfterEditModeChange still runs, so the status message is
            ' refreshed even when the change is vetoed.
            Dim cancel As Boolean = False
            BeforeEditModeChange(value, cancel)
            If Not cancel Then _editMode = value
            AfterEditModeChange()
        End Set
    End Property
    Public Property ActiveLongTermDocument() As Belsara.DocumentObjects.GroupDocumentBase
        Get
            Return _activeLongTermDocument
        End Get
        Set(ByVal value As Belsara.DocumentObjects.GroupDocumentBase)
            _activeLongTermDocument = value
        End Set
    End Property
    Public Property ActiveUnitDocument() As Belsara.DocumentObjects.GroupDocumentBase
        Get
            Return _activeUnitDocument
        End Get
        Set(ByVal value As Belsara.DocumentObjects.GroupDocumentBase)
            _activeUnitDocument = value
        End Set
    End Property
    ''' <summary>
    ''' 画面の遷移がキャンセルされた場合に真に設定されるプロパティ
    ''' </summary>
    ''' <value>True または False</value>
    ''' <returns>現在の値</returns>
    ''' <remarks></remarks>
    Private _cancelStorePage As Boolean = False
    Public Property CancelStorePage() As Boolean
        Get
            Return _cancelStorePage
        End Get
        Set(ByVal value As Boolean)
            _cancelStorePage = value
        End Set
    End Property

    ''' <summary>
    ''' Derived pages call this once their own controls exist: the flag is cleared first, so resize
    ''' events handled after this point lay out the panels, and the given panel is reparented into a
    ''' new base panel and docked to fill it.
    ''' </summary>
    Protected Overridable Sub InitializeLongTermForm(ByVal titleText As String, ByVal workAreaPanel As Panel)
        _initializeLongTermFormCalled = True
        '初期化中のフラグをOFFにする
        _initializing = False

        'タイトルの設定
        _titleText = titleText

        'baseworkエリアパネルの設定
        _baseWorkAreaPanel = New Panel()

        With _baseWorkAreaPanel
            .BorderStyle = BorderStyle.None
            ' Only the position is set here; the base panel's size comes from OnWorkArea_Resize
            ' (client width, and client height minus its Top).
            .Location = New Point(0, 0)
            .Visible = True
        End With
        Me.Controls.Add(_baseWorkAreaPanel)

        'workareaパネルの設定
        workAreaPanel.Parent = _baseWorkAreaPanel
        workAreaPanel.Dock = DockStyle.Fill

        'workエリアパネルの保持
        _documentWorkAreaPanel = workAreaPanel

        'スクロール用のイベント
        AddHandler _baseWorkAreaPanel.MouseEnter, AddressOf WorkAreaMouseEnterEvent
        ' Each call attaches another MouseEnter and Resize handler, so repeated calls make both
        ' handlers run several times per event.
        AddHandler MyBase.Resize, AddressOf OnWorkArea_Resize

        '値保存対象コントロールの登録
        InitializeInputControlsList(_documentWorkAreaPanel)


    End Sub

    Protected Overridable Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Giving the panel focus when the mouse enters lets it receive mouse-wheel scrolling
        ' without a click first.
        CType(sender, Panel).Focus()
    End Sub
    Public Overrides Sub ResetScroll()
        MyBase.ResetScroll()
        If _baseWorkAreaPanel IsNot Nothing Then
            ' Switching AutoScroll off and back on makes the panel rebuild its scroll state, which
            ' brings the view back to the top-left; panels without AutoScroll are left as they
            ' are.
            If _baseWorkAreaPanel.AutoScroll Then
                _baseWorkAreaPanel.AutoScroll = False
                _baseWorkAreaPanel.AutoScroll = True
            End If
        End If

    End Sub
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ResetScroll()
    End Sub
    ''' <summary>
    ''' Order matters: the base refresh runs first, then the control values are snapshotted, and
    ''' only then is the scroll position reset.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SaveControlValues()
        ResetScroll()

    End Sub
    Public Overrides Sub StorePage()

        MyBase.StorePage()
    End Sub

    Protected Overridable Sub ConnectDescription(ByVal container As Control)
        ' Returns early if the control is already hosted, so repeated calls do not move or resize
        ' it again.
        If container.Parent Is ContainerForm.DescriptionContainer Then Exit Sub
        container.Parent = ContainerForm.DescriptionContainer
        ContainerForm.DescriptionContainer.Height = container.Height
        ' Bottom-aligns the host inside the split container's Panel1: with a client height of 600
        ' and a container height of 120, the host's top becomes 480.
        ContainerForm.DescriptionContainer.Location = New Point(ContainerForm.DescriptionContainer.Left, ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - ContainerForm.DescriptionContainer.Height)
        container.Dock = DockStyle.Fill
        container.Visible = True
    End Sub
    ''' <summary>
    ''' Reverses ConnectDescription: the control is hidden, undocked and given back to this form, so
    ''' it can be connected again later.
    ''' </summary>
    Protected Overridable Sub ReleaseDescription(ByVal container As Control)
        container.Visible = False
        container.Dock = DockStyle.None
        container.Parent = Me
    End Sub
    '''<summary>
    ''' 操作モード変更前コール
    '''</summary>
    '''<param name="newEditMode">新操作モード</param>
    Protected Overridable Sub BeforeEditModeChange(ByVal newEditMode As EditModeKeys, Optional ByRef cancel As Boolean = False)
    End Sub
    '''<summary>
    ''' 操作モード変更後コール
    '''</summary>
    '''<remarks></remarks>
    Protected Overridable Sub AfterEditModeChange()
        RefreshMessage()
    End Sub
    Public Overridable Sub RefreshMessage()
        ' An evaluated document always shows the read-only message, whatever the mode; modes not
        ' listed below leave the current status text unchanged.
        If _root.ActiveDocument.Properties.Evaluated Then
            _root.MainWindow.StatusLabel.Text = "評価済みの物件ファイルです。変更できません。"
        Else
            Select Case EditMode
                Case EditModeKeys.設計内容の入力
                    _root.MainWindow.StatusLabel.Text = "新しい設計内容を入力し、[設計内容を登録]ボタンをクリックしてください。"
                Case EditModeKeys.設計内容の変更
                    _root.MainWindow.StatusLabel.Text = "設計内容を変更し、[変更内容を保存]ボタンをクリックしてください。"
                Case EditModeKeys.グループの分類
                    _root.MainWindow.StatusLabel.Text = "割り当てを変更するグループと住戸を選択し、[選択したグループを住戸に割り当てる]ボタンをクリックしてください。"
            End Select
        End If
    End Sub

    Public Overridable Sub EditModeChanged(ByVal sender As Object, ByVal newMode As EditModeKeys)
        ' Goes through the EditMode setter so that the veto hook and the message refresh both
        ' apply.
        EditMode = newMode
    End Sub
    ''' <summary>
    ''' グループ設定画面のアクティブステータスをセット
    ''' </summary>
    ''' <param name="visible">True の場合、ステータスをアクティブにします</param>
    ''' <remarks></remarks>
    Public Overridable Sub SetVisibleActivatingPage(ByVal visible As Boolean)

    End Sub
    ''' <summary>
    ''' グループコンボボックスの内容をリフレッシュ
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub RefreshGroupComboBox()

        ' The current selection is remembered by reference, the items are cleared and rebuilt, and
        ' the same object is selected again only if it is still among the groups; otherwise
        ' nothing ends up selected.
        With _groupComboBox
            'コンボボックスのリフレッシュ
            Dim gp As Belsara.DocumentObjects.Group = Nothing
            If .SelectedItem IsNot Nothing Then
                gp = CType(.SelectedItem, Belsara.DocumentObjects.Group)
            End If

            '一度クリア
            .Items.Clear()

            ' With no active document the combo is left empty, and the previous selection is lost.
            If _activeLongTermDocument Is Nothing Then Exit Sub

            'コンボボックスを代入処理
            Dim lt As Belsara.DocumentObjects.Group
            For Each lt In _activeLongTermDocument.Groups
                .Items.Add(lt)
            Next

            If gp IsNot Nothing _
            AndAlso .Items.Contains(gp) Then
                .SelectedItem = gp
            End If
        End With

    End Sub
    ''' <summary>
    ''' グループコンボボックスのDrawItemイベント。
    ''' 各アイテムはグループの色で表示され、選択によるバックカラーは表示されない。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)

        ' Index is -1 when there is no item to draw, for example in the edit area of an empty box.
        If e.Index < 0 Then Exit Sub

        Dim gp As Belsara.DocumentObjects.Group = DirectCast(_groupComboBox.Items(e.Index), Belsara.DocumentObjects.Group)
        Dim col As Color = gp.GroupColor
        Dim bounds As Rectangle = e.Bounds
        ' The group's text is split on Tab: part 0 goes inside the swatch and part 1 is drawn
        ' beside it in the drop-down list, so the text drawn there must contain a Tab.
        Dim parts() As String = gp.ToString.Split(CChar(ControlChars.Tab))

        ' Shrinks the swatch inside the item: for an item 20 px high at y, the rectangle spans y+1
        ' to y+18, which leaves a 1 px gap above and 2 px below.
        bounds.Width = _groupBoxWidth - 1
        bounds.Height -= 3
        bounds.Y += 1

        e.DrawBackground()

        Using sbrush As New SolidBrush(col)
            e.Graphics.FillRectangle(sbrush, bounds)
            e.Graphics.DrawRectangle(Pens.Black, bounds)
            Dim mes As SizeF = e.Graphics.MeasureString(parts(0), _groupComboBox.Font)

            ' Centres part 0 in the swatch: a text 30 px wide starts at Left + (50 - 30) \ 2 =
            ' Left + 10, and ZALLALORConstants.IsDark on the swatch colour chooses the light or
            ' the normal text brush.
            e.Graphics.DrawString(parts(0) _
                                    , _groupComboBox.Font _
                                    , IIf(ZALLALORConstants.IsDark(col) _
                                            , SystemBrushes.HighlightText _
                                            , SystemBrushes.ControlText) _
                                    , e.Bounds.Left + (_groupBoxWidth - CType(mes.Width, Long)) \ 2 _
                                    , e.Bounds.Top + (e.Bounds.Height - CType(mes.Height, Long)) \ 2 + 1)

            ' The closed box's edit area (ComboBoxEdit) shows only the swatch label; rows of the
            ' open list also draw part 1 at X + 52, using the highlight text colour when selected.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit _
            Then
                e.Graphics.DrawString(parts(1) _
                                      , _groupComboBox.Font _
                                      , IIf(CType(e.State, Integer) And DrawItemState.Selected _
                                            , SystemBrushes.HighlightText _
                                            , SystemBrushes.ControlText) _
                                        , e.Bounds.X + _groupBoxWidth + 2 _
                                        , e.Bounds.Top + (e.Bounds.Height - CType(mes.Height, Long)) \ 2 + 1)
            End If
        End Using
    End Sub
    ''' <summary>
    ''' ボタンの有効／無効設定
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub SetButtonEnabled()
        With _groupComboBox
            If .SelectedItem IsNot Nothing Then
                ' With 3 items and SelectedIndex 2, the previous button is enabled and the next
                ' button is disabled; with no selection, both are off.
                If .SelectedIndex > 0 Then
                    _previousGroupButton.Enabled = True
                Else
                    _previousGroupButton.Enabled = False
                End If
                If .SelectedIndex < .Items.Count - 1 Then
                    _nextGroupButton.Enabled = True
                Else
                    _nextGroupButton.Enabled = False
                End If

            Else
                _previousGroupButton.Enabled = False
                _nextGroupButton.Enabled = False
            End If
        End With

        ' A new (新規) and already evaluated file disables all three buttons; a 新規 file that is not
        ' evaluated falls to the final Else, where only the cancel button changes.
        If _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 _
        And _document.Properties.Evaluated _
        Then
            _registButton.Enabled = False
            _cancelButton.Enabled = False
            _removeButton.Enabled = False

        ElseIf _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 _
        Or _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 _
        Or _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 _
        Then
            ' In 設計内容の変更 the three buttons are enabled only for a selected, editable group whose
            ' Status is not 新規設計; in other modes than the two tested here, the buttons keep their
            ' current state.
            If EditMode = EditModeKeys.設計内容の変更 Then
                Dim gp As Belsara.DocumentObjects.Group = CType(_groupComboBox.SelectedItem, Belsara.DocumentObjects.Group)
                If gp IsNot Nothing _
                AndAlso gp.Status <> Belsara.DocumentObjects.GroupCreationTypeKeys.新規設計 _
                AndAlso gp.Editable Then
                    _removeButton.Enabled = True
                    _registButton.Enabled = True
                    _cancelButton.Enabled = True
                Else
                    _removeButton.Enabled = False
                    _registButton.Enabled = False
                    _cancelButton.Enabled = False
                End If
            ElseIf EditMode = EditModeKeys.設計内容の入力 Then
                _removeButton.Enabled = False
                _registButton.Enabled = True
                _cancelButton.Enabled = True
            End If
        Else
            If EditMode = EditModeKeys.設計内容の変更 _
            Or EditMode = EditModeKeys.設計内容の入力 _
            Then
                _cancelButton.Enabled = True
            Else
                _cancelButton.Enabled = False
            End If
        End If



    End Sub
    ''' <summary>
    ''' Hook called by PerformGroupOptimization with the keys of the groups it has just removed.
    ''' </summary>
    Public Overridable Sub PerformGroupOptimizationSub(ByVal keys As List(Of Integer))
    End Sub
    Public ReadOnly Property WorkArea() As System.Windows.Forms.Panel
        Get
            Return _baseWorkAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' 4-4の設定で常にオレンジ色の場所を設定します。
    ''' </summary>
    ''' <param name="backColorCtrls"></param>
    ''' <param name="headerCtrls"></param>
    ''' <remarks></remarks>
    Protected Sub InitializeLongTermColorSettings(ByVal backColorCtrls() As Control, ByVal headerCtrls() As Control)
        ' A fixed DarkOrange: back-colour controls are painted with it, header controls get it as
        ' their fore colour, and a Label kept in a header's Tag gets it as its back colour.
        Dim c As Color = Color.DarkOrange

        '背景色が初期設定で設定される項目
        If backColorCtrls IsNot Nothing Then
            Dim con As Control
            For Each con In backColorCtrls
                con.BackColor = c
            Next
        End If

        'ヘッダー用色が初期設定されるもの
        If headerCtrls IsNot Nothing Then
            Dim con As Control
            Dim tagLabel As Label
            For Each con In headerCtrls
                con.ForeColor = c
                If con.Tag IsNot Nothing _
                AndAlso TypeOf con.Tag Is Label _
                Then
                    tagLabel = DirectCast(con.Tag, Label)
                    tagLabel.BackColor = c
                End If
            Next
        End If
    End Sub

    Public Sub SetActiveGroup(ByVal gp As Belsara.DocumentObjects.Group)
        Try
            ' When the group collection's ActiveGroupChangeEventCancel is set, the selection is
            ' left untouched; Exit Sub inside Try still runs the Finally block.
            If _activeLongTermDocument IsNot Nothing _
            AndAlso _activeLongTermDocument.Groups.ActiveGroupChangeEventCancel Then
                Exit Sub
            End If

            If _groupComboBox IsNot Nothing Then
                _eventFromContainerForm = True
                For Each o In _groupComboBox.Items
                    ' Matches by reference, so a group that is not currently in the combo items
                    ' leaves the selection unchanged.
                    If o Is gp Then
                        _groupComboBox.SelectedItem = o
                        Exit For
                    End If

                Next

            End If
        Finally
            _eventFromContainerForm = False
        End Try
    End Sub
    Public Sub PerformGroupOptimization()
        If Me.ActiveLongTermDocument Is Nothing Then Exit Sub
        ' Keys are collected first and removed afterwards, because removing from Groups inside the
        ' For Each over Groups would change the collection being enumerated.
        Dim del As New System.Collections.Generic.List(Of Integer)
        Dim gp As Belsara.DocumentObjects.Group
        For Each gp In Me.ActiveLongTermDocument.Groups
            If gp.UnitList.Count = 0 Then
                del.Add(gp.Key)

            End If
        Next
        If del.Count > 0 Then
            Me.SuspendLayout()

            ContainerForm.SuspendLayout()
            ' The container switches to 設計内容の変更 before the question is asked, so the mode changes
            ' even when the user answers No.
            ContainerForm.EditMode = EditModeKeys.設計内容の変更
            ContainerForm.ResumeLayout(True)

            Me.ResumeLayout(True)
            ' LongTermVariability pages delete without asking. Otherwise, with 5 groups of which 2
            ' have an empty UnitList, the message reports 2, defaults to No, and only Yes goes on
            ' to remove both keys.
            If Not TypeOf Me Is LongTermVariability Then
                If MessageBox.Show("住戸が割り当てられていない設計内容が" & del.Count.ToString & "件存在しています。" & ControlChars.NewLine & "削除しますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If


            Dim i As Integer
            For Each i In del
                ' The Contains check skips keys that are no longer in the collection, so Remove is
                ' only called for keys that are still present.
                If Me.ActiveLongTermDocument.Groups.Contains(i) Then
                    Me.ActiveLongTermDocument.Groups.Remove(i)
                End If
            Next
            PerformGroupOptimizationSub(del)
        End If
    End Sub
    Private Sub OnWorkArea_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the base panel and the header underline labels are laid out here; the document
        ' panel follows the base panel because it is docked Fill.
        If _initializing Then Exit Sub
        If _titleLabel IsNot Nothing Then
            _titleLabel.Width = Me.ClientSize.Width
        End If

        If _baseWorkAreaPanel IsNot Nothing Then
            ' Fills the client area below the panel's Top: a client of 800x600 with Top 40 gives
            ' 800x560.
            _baseWorkAreaPanel.Size = New System.Drawing.Size(Me.ClientSize.Width, Me.ClientSize.Height - _baseWorkAreaPanel.Top)
            '手動でHeaderに敷きつめるラベルも調整
            Dim underLineHeaderName As String = "_headerUnderLineLabel"
            ' Header underline labels are found by their name prefix, anywhere under the document
            ' panel.
            For Each c As Control In GetAllControls(_documentWorkAreaPanel)
                If TypeOf c Is Label _
                AndAlso c.Name.Length >= underLineHeaderName.Length _
                AndAlso c.Name.Substring(0, underLineHeaderName.Length) = underLineHeaderName Then
                    Dim l As Label = DirectCast(c, Label)
                    ' The label keeps equal margins on both sides: a client width of 780 with Left
                    ' 10 gives 760, and 747 when the document panel's vertical scroll bar is
                    ' visible.
                    Dim w As Integer = _baseWorkAreaPanel.ClientSize.Width - CInt(c.Left * 2)
                    If Me._documentWorkAreaPanel.VerticalScroll.Visible Then w = w - 13
                    l.Size = New System.Drawing.Size(w, c.Height)
                    l = Nothing
                End If
            Next
        End If
    End Sub

    Protected Overridable Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

    End Sub

    Protected Overridable Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)

    End Sub

    ''' <summary>
    ''' 選択した住戸に対しグループを割り当てる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub SetGroupButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' In any other mode the click is ignored without a message.
        If EditMode <> EditModeKeys.グループの分類 Then
            Exit Sub
        End If

        '未選択
        If _groupComboBox.SelectedItem Is Nothing Then
            MessageBox.Show("設定するグループを選択してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _groupComboBox.Focus()
            Exit Sub
        End If

        '住戸が選択してあるかチェック
        If _containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems.Count = 0 Then
            MessageBox.Show("住戸を選択してからクリックしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '追加の確認処理
        Dim ee As New GroupConfirmDialog_OkButtonClickEventArgs
        ee.DDE = _containerForm.GroupDiagramForm.DiagramDrawingEditer
        OnGroupConfirmDialog_OKButtonClicked(ee)
        If ee.Cancel Then
            Exit Sub
        End If
        '選択物件に対し、選択しているグループを割り当てる。
        Dim g As Belsara.DocumentObjects.Group
        Dim rooms() As DiagramRoom

        Dim hasUnit As Boolean = False
        ' The selected diagram items are turned into rooms; the same rooms array is used for the
        ' overlap check, the assignment and the cleanup below.
        rooms = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(_containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems)

        ' A room counts as already assigned when any of its drawing items appears in any drawing
        ' style's items; that triggers an overwrite question that defaults to No.
        For Each ds As DiagramDrawingStyle In _containerForm.GroupDiagramForm.DiagramDrawingEditer.DrawingStyles

            For Each r As DiagramRoom In rooms
                For Each d As DiagramDrawingItem In r.DrawingItems
                    If ds.DrawingItems.Contains(d) Then
                        hasUnit = True
                        Exit For
                    End If
                Next
            Next
        Next

        If hasUnit Then
            If MessageBox.Show("選択範囲には設計内容が割り当て済みの住戸が含まれています。" & ControlChars.NewLine & "上書きされますがよろしいですか?" _
                , Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If


        g = DirectCast(_groupComboBox.SelectedItem, Belsara.DocumentObjects.Group)
        g.AddRooms(rooms, False)

        'ボックス指定の住戸含めた選択住戸が重複している場合先に作成されたグループより削除。
        Dim gDoc As Belsara.DocumentObjects.GroupDocumentBase = DirectCast(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).ActiveLongTermDocument
        For Each gp As Belsara.DocumentObjects.Group In gDoc.Groups
            If gp IsNot g Then
                For Each rm As DiagramRoom In rooms
                    If gp.UnitList.Contains(rm) Then
                        gp.UnitList.Remove(rm)
                    End If
                Next
            End If
        Next


        ' Redraws the diagram's group list so that it shows the new room ownership.
        _containerForm.GroupDiagramForm.RefreshGroupList()

    End Sub


End Class
End Namespace
