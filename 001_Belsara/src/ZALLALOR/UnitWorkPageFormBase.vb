' Builds the shared frame of a work page that edits groups of dwelling units: a title bar, a group
' selector with previous and next buttons, a summary box, register, cancel, remove and assign
' buttons, and a scrolling panel that hosts the subclass's own input panel. A subclass must call
' InitializeUnitForm once its input panel exists; until then the EditMode setter only records the
' mode and touches no controls. Setting EditMode picks which controls are shown and attaches or
' detaches the group diagram's add-group event. Choosing a group in the combo activates it in the
' shared GroupDocumentBase and tells the container form, while SetActiveGroup lets the container
' push a choice back without it being echoed. Registering content or assigning a group moves the
' selected rooms into one group and strips them from every other group.
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports System.Windows.Forms

Imports System.Collections.Generic
Imports System.Drawing



Namespace ZALLALOR
Partial Public Class UnitWorkPageFormBase
    Inherits WorkPageFormBase

#Region "イベント宣言"
    Public Event ActiveGroupChanged(ByVal newGroup As Group)

#End Region

#Region "レイアウト定数"
    'フォームのレイアウトに使うための定数定義

    Protected Const _groupBoxWidth As Integer = 50
#End Region

#Region "フォーム内で共通に使われるデータ変数"
    'フォーム内で共通に使われるデータ変数

    '作業対象となる物件ファイル
    Protected WithEvents _activeUnitDocument As GroupDocumentBase = Nothing

    '作業対象となる物件ファイルを保持する子ウィンドウ
    Protected _containerForm As DwellingUnitContainer = Nothing

    '要約文字列連結時の区切り文字
    Protected _summarySeparator As String = "、"


#End Region

#Region "フォーム内で共通に使われるコントロール変数"
    'フォーム内で共通に使われるコントロール

    'タイトル
    Protected _titleLabel As System.Windows.Forms.Label = Nothing

    ''' <summary>
    ''' Created at the same position as _groupTitleLabel and shown in its place only while EditMode
    ''' is 設計内容の入力, when no group is selected yet.
    ''' </summary>
    Private _newGroupMessageLabel As System.Windows.Forms.Label = Nothing

    'グループ
    Protected _groupTitleLabel As System.Windows.Forms.Label = Nothing
    ''' <summary>
    ''' Created with the text "-" at the combo box's position, but every EditMode branch hides it,
    ''' so the combo box is what the user sees there.
    ''' </summary>
    Protected _groupLabel As System.Windows.Forms.Label = Nothing
    ''' <summary>
    ''' Items are the Group objects themselves, not strings; GroupComboBox_DrawItem paints each one,
    ''' and SelectedItem is cast back to Group throughout the class.
    ''' </summary>
    Protected _groupComboBox As System.Windows.Forms.ComboBox = Nothing

    '設計内容の要約
    Protected _summaryTitleLabel As System.Windows.Forms.Label = Nothing
    ''' <summary>
    ''' Also added to InputControls in InitializeUnitForm, so its text is part of the state that
    ''' SaveControlValues records; it is made read-only in グループの分類 mode.
    ''' </summary>
    Protected _summaryTextBox As System.Windows.Forms.TextBox = Nothing

    'グループナビゲーションボタン
    Protected _previousGroupButton As System.Windows.Forms.Button = Nothing
    Protected _nextGroupButton As System.Windows.Forms.Button = Nothing

    ''' <summary>
    ''' Visible only in グループの分類 mode, where it replaces the register and cancel buttons at the
    ''' bottom right.
    ''' </summary>
    Protected _setGroupButton As System.Windows.Forms.Button = Nothing

    '設計内容登録ボタン
    Private _registButton As System.Windows.Forms.Button = Nothing

    'キャンセルボタン
    Private _cancelButton As System.Windows.Forms.Button = Nothing

    '設計内容削除ボタン
    Private _removeButton As System.Windows.Forms.Button = Nothing

    'インプットコントロールの下地となるパネル
    Protected WithEvents _baseWorkAreaPanel As System.Windows.Forms.Panel = Nothing

    Private _rankTitleLabel As System.Windows.Forms.Label = Nothing
    Private _rankComboBox As System.Windows.Forms.ComboBox = Nothing

    'ドキュメントオブジェクトが作成されるコントロール
    Protected _documentWorkAreaPanel As System.Windows.Forms.Panel = Nothing


#End Region

#Region "フォーム内で使われている状態を表すフラグなど"
    'フォーム内で使われている状態を表すフラグなど

    Private _initializing As Boolean = False

    ''' <summary>
    ''' Starts as None, which has no layout branch in the EditMode setter, so the controls keep
    ''' their creation-time visibility until a real mode is set.
    ''' </summary>
    Private _editMode As EditModeKeys = EditModeKeys.None

    Private _titleText As String = ""

    ''' <summary>
    ''' Set by InitializeUnitForm; the EditMode setter checks it because the controls it toggles are
    ''' still Nothing before that call.
    ''' </summary>
    Private _initializeUnitFormCalled As Boolean = False
    ''' <summary>
    ''' Raised only while GroupComboBoxSelectedIndexChangedEvent puts the old selection back, so the
    ''' SelectedIndexChanged event that this raises exits at once instead of prompting again.
    ''' </summary>
    Private _groupComboBoxSelectedItemChangeEventCancel As Boolean = False
    ''' <summary>
    ''' True only inside SetActiveGroup, telling the selection handler that the container form
    ''' started the change and must not be sent RefreshActiveGroup again.
    ''' </summary>
    Private _eventFromContainerForm As Boolean = False
#End Region

    ''' <summary>
    ''' Cleared on every mode change that is applied after InitializeUnitForm; otherwise only read
    ''' and written through CancelStorePage.
    ''' </summary>
    Private _cancelStorePage As Boolean = False

    ''' <summary>
    ''' Leaves _root and _containerForm unset; the ContainerForm property fetches the container
    ''' lazily later.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets _initializing before InitializeComponent so the Resize handler does nothing until
    ''' InitializeUnitForm clears it and the controls it sizes exist.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        _initializing = True
        InitializeComponent()
        ' Makes sure the 住戸 container entry exists, so the lookup below always finds an entry to
        ' read ContainerForm from.
        If Not _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.住戸) Then
            _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.住戸)
        End If
        ' CType raises InvalidCastException if the container form is some other type; if it is
        ' Nothing, the ContainerForm property retries the lookup on first use.
        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住戸).ContainerForm, DwellingUnitContainer)
    End Sub

    ''' <summary>
    ''' Hook for SearchPreexistingGroup: the base returns Nothing, and a subclass supplies a scratch
    ''' group that StorePage fills with the current inputs so it can be compared with the registered
    ''' groups.
    ''' </summary>
    Protected Overridable Function GetTemporaryGroup() As Group
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads the current inputs into the scratch group by pointing DestGroup at it and calling
    ''' StorePage, then asks SearchGroupDataSet for a registered group with identical data; the
    ''' Finally block puts the previous DestGroup back even if StorePage throws.
    ''' </summary>
    Protected Overridable Function SearchPreexistingGroup() As Group
        Dim preexistingGroup As Group = Nothing
        Dim formerDestGroup As Group = ActiveUnitDocument.DestGroup
        Try
            Dim tempGroup As Group = Me.GetTemporaryGroup
            Dim targetGroup As Group
            ActiveUnitDocument.DestGroup = tempGroup
            Me.StorePage() 'その時点の入力項目の値を取り込む
            ' The match can be the active group itself; RegistButtonClickEvent ignores that case.
            targetGroup = SearchGroupDataSet(tempGroup)
            If Not targetGroup Is Nothing Then
                preexistingGroup = targetGroup
            End If
        Finally
            ActiveUnitDocument.DestGroup = formerDestGroup '元に戻す
        End Try
        Return preexistingGroup
    End Function
    Protected Property InitializeUnitFormCalled() As Boolean
        Get
            Return _initializeUnitFormCalled
        End Get
        Set(ByVal value As Boolean)
            _initializeUnitFormCalled = value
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
    ''' <summary>
    ''' Also read by the Resize handler, which does no layout while this is True.
    ''' </summary>
    Protected Property Initializing() As Boolean
        Get
            Return _initializing
        End Get
        Set(ByVal value As Boolean)
            _initializing = value
        End Set
    End Property


    ''' <summary>
    ''' Read and written by other classes; the EditMode setter resets it to False after each applied
    ''' mode change.
    ''' </summary>
    Public Property CancelStorePage() As Boolean
        Get
            Return _cancelStorePage
        End Get

        Set(ByVal value As Boolean)
            _cancelStorePage = value
        End Set
    End Property

    ''' <summary>
    ''' Must be called once by a subclass after it builds its input panel. Controls are created in
    ''' layout order because each Location is computed from the Right, Bottom or Top of one created
    ''' earlier, and the given panel is re-parented into the scrolling base panel. Clearing
    ''' _initializing lets the Resize handler start sizing the panels.
    ''' </summary>
    Protected Overridable Sub InitializeUnitForm(ByVal titleText As String, ByVal workAreaPanel As System.Windows.Forms.Panel)
        Me.AutoScroll = False
        _initializeUnitFormCalled = True
        _initializing = False
        _titleText = titleText


        'タイトル
        _titleLabel = New Label
        With _titleLabel
            .AutoSize = False
            ' The leading space keeps the title text off the label's left edge.
            .Text = " " & _titleText
            .BackColor = SystemColors.Highlight
            .ForeColor = SystemColors.HighlightText
            .Location = New Point(0, 0)
            ' Spans the client width at 21 pixels high; the Resize handler keeps the width in step
            ' with the form.
            .Size = New Size(Me.ClientSize.Width, 21)
            .TextAlign = ContentAlignment.MiddleLeft
            .Name = "_displayItemHeaderLabelTitle"
            .Visible = True
        End With
        Me.Controls.Add(_titleLabel)

        'グループ
        _groupTitleLabel = New Label
        With _groupTitleLabel
            .AutoSize = True
            .Text = "グループ:  "
            ' Sits below the title bar by two control margins plus 3 pixels; the message label,
            ' group label and combo box all take their position from this label.
            .Location = New Point(ZALLALORConstants.FormMarginLeft, _titleLabel.Bottom + ZALLALORConstants.ControlMargin * 2 + 3)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(_groupTitleLabel)

        _newGroupMessageLabel = New Label
        With _newGroupMessageLabel
            .AutoSize = True
            .Text = "新しい設計内容を入力してください。"
            ' Same position as the group title label, so in input mode the message appears where
            ' the group title was.
            .Location = New Point(_groupTitleLabel.Location.X, _groupTitleLabel.Location.Y)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = False
        End With
        Me.Controls.Add(_newGroupMessageLabel)

        _groupLabel = New Label
        With _groupLabel
            .AutoSize = True
            .Text = "-"
            .ForeColor = Color.Blue
            .Location = New Point(_groupTitleLabel.Right + ZALLALORConstants.ControlMargin, _groupTitleLabel.Top)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(_groupLabel)

        _groupComboBox = New ComboBox()
        With _groupComboBox
            .DrawMode = DrawMode.Normal
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' Placed 7 pixels above the label's top, just to the right of the group title.
            .Location = New Point(_groupTitleLabel.Right + ZALLALORConstants.ControlMargin, _groupTitleLabel.Top - 7)
            .Width = 74
            ' DrawMode is set twice; OwnerDrawFixed is the value that stays, so
            ' GroupComboBox_DrawItem paints every item at the fixed 18-pixel height. The closed
            ' box is 74 pixels wide, while the drop-down list is 350 wide so the text after the
            ' colour swatch fits.
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownWidth = 350
            .ItemHeight = 18
            .MaxDropDownItems = 20
            ' Hidden until the EditMode setter shows it in 設計内容の変更 or グループの分類 mode.
            .Visible = False
        End With
        Me.Controls.Add(_groupComboBox)
        ' Both navigation buttons share one click handler, which tells them apart by sender.
        AddHandler _groupComboBox.SelectedIndexChanged, AddressOf GroupComboBoxSelectedIndexChangedEvent
        AddHandler _groupComboBox.DrawItem, AddressOf GroupComboBox_DrawItem

        _previousGroupButton = New Button()
        With _previousGroupButton
            .Text = ""
            .Image = Global.My.Resources.Resources.GoToPrevious
            .Size = New Size(23, 23)
            .Location = New Point(_groupComboBox.Right, _groupComboBox.Top)
            .Visible = True
        End With
        Me.Controls.Add(_previousGroupButton)
        AddHandler _previousGroupButton.Click, AddressOf GroupNavigationButtonClickEvent


        _nextGroupButton = New Button()
        With _nextGroupButton
            .Text = ""
            .Image = Global.My.Resources.Resources.GoToNext
            .Size = New Size(23, 23)
            ' Placed one pixel left of the previous button's right edge, so the two buttons share
            ' a border.
            .Location = New Point(_previousGroupButton.Right - 1, _previousGroupButton.Top)
            .Visible = True

        End With
        Me.Controls.Add(_nextGroupButton)
        AddHandler _nextGroupButton.Click, AddressOf GroupNavigationButtonClickEvent

        '設計内容の入力
        _summaryTitleLabel = New Label
        With _summaryTitleLabel
            .AutoSize = True
            .Text = "設計内容の要約:"
            ' The summary label follows the navigation buttons on the same row as the group title.
            .Location = New Point(_nextGroupButton.Right + ZALLALORConstants.ControlMargin, _groupTitleLabel.Top)
            .Visible = True
        End With
        Me.Controls.Add(_summaryTitleLabel)

        _summaryTextBox = New TextBox
        With _summaryTextBox
            .Text = ""
            .Location = New Point(_summaryTitleLabel.Right + ZALLALORConstants.ControlMargin, _summaryTitleLabel.Top - 3)
            ' Reads _summaryTextBox.Location, which the line above has just set, so the two lines
            ' must stay in this order; the width fills the row up to one margin from the right
            ' edge, and the height matches the combo box.
            .Size = New Size(Me.ClientSize.Width - _summaryTextBox.Location.X - ZALLALORConstants.ControlMargin, _groupComboBox.Height)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_summaryTextBox)


        '操作ボタン
        _cancelButton = New Button()
        With _cancelButton
            .Text = "キャンセル"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth, ZALLALORConstants.ImageButtonHeight)
            ' Width is read here, so Size must be set on the line before; the button ends up at
            ' the bottom-right corner, inset by the left form margin and one control margin.
            .Location = New Point(Me.ClientSize.Width - _cancelButton.Width - ZALLALORConstants.FormMarginLeft, Me.ClientSize.Height - _cancelButton.Height - ZALLALORConstants.ControlMargin)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_cancelButton)
        AddHandler _cancelButton.Click, AddressOf CancelButtonClickEvent


        _registButton = New Button()
        With _registButton
            .Image = Global.My.Resources.Resources.Save
            .ImageAlign = ContentAlignment.MiddleLeft
            .Text = "登録..."
            ' Wider than the cancel button by _groupBoxWidth (50 pixels) and placed just to its
            ' left, one margin apart.
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + _groupBoxWidth, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(_cancelButton.Left - .Size.Width - ZALLALORConstants.ControlMargin, _cancelButton.Top)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_registButton)
        AddHandler _registButton.Click, AddressOf RegistButtonClickEvent

        _removeButton = New Button()
        With _removeButton
            .Image = Global.My.Resources.Resources.Delete
            .Text = "設計内容を削除..."
            .ImageAlign = ContentAlignment.MiddleLeft
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + _groupBoxWidth, ZALLALORConstants.ImageButtonHeight)
            ' Sits at the bottom-left corner, on the same row as the cancel button.
            .Location = New Point(ZALLALORConstants.FormMarginLeft, _cancelButton.Top)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            .Visible = True
        End With
        Me.Controls.Add(_removeButton)
        AddHandler _removeButton.Click, AddressOf RemoveButtonClickEvent

        Me._setGroupButton = New System.Windows.Forms.Button()
        With _setGroupButton
            .Image = Global.My.Resources.Resources.Diagram_Grouping
            .ImageAlign = ContentAlignment.MiddleLeft
            .Text = "選択したグループを住戸に割り当てる"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 150, ZALLALORConstants.ImageButtonHeight)
            ' Right-aligned with the cancel button; the グループの分類 branch of EditMode computes its
            ' position again from the client size current at that moment.
            .Location = New Point(Me.ClientSize.Width - .Width - ZALLALORConstants.FormMarginLeft, _cancelButton.Top)
            .Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = False
        End With
        Me.Controls.Add(_setGroupButton)
        AddHandler _setGroupButton.Click, AddressOf SetGroupButtonClickEvent

        _baseWorkAreaPanel = New Panel
        With _baseWorkAreaPanel
            .BorderStyle = BorderStyle.FixedSingle
            ' Placed one margin below the combo box, with no size given here; the Resize handler
            ' gives it the full width and a height that stops one margin above the cancel button.
            .Location = New Point(0, _groupComboBox.Bottom + ZALLALORConstants.ControlMargin)
            .Visible = True
        End With
        Me.Controls.Add(_baseWorkAreaPanel)

        ' The subclass panel is placed at the base panel's origin and made 16 pixels narrower than
        ' it, and anchored left and right so its width follows the base panel; AutoScroll on the
        ' base panel scrolls it when it is taller.
        workAreaPanel.Location = New Point(0, 0)
        workAreaPanel.Parent = _baseWorkAreaPanel
        workAreaPanel.Size = New Size(_baseWorkAreaPanel.Width - 16, workAreaPanel.Height)
        workAreaPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        _baseWorkAreaPanel.AutoScroll = True

        Me._documentWorkAreaPanel = workAreaPanel
        ' Lets the mouse wheel scroll the work area without a click first; see
        ' WorkAreaMouseEnterEvent.
        AddHandler _documentWorkAreaPanel.MouseEnter, AddressOf WorkAreaMouseEnterEvent
        'Enter入力のためのコントロールリストを作成
        InitializeInputControlsList(_documentWorkAreaPanel)
        'タイトル要約をインプットコントロールとして追加
        InputControls.Add(Me._summaryTextBox)

        ' Runs last so the tab order covers every control created above, including the subclass
        ' panel's controls.
        Me.InitializeTabIndex(Me)

    End Sub
    ''' <summary>
    ''' Gives the scrolling base panel focus when the mouse enters the work area, except on
    ''' UnitLightEnvironment pages, which return early.
    ''' </summary>
    Protected Overridable Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf Me Is UnitLightEnvironment Then
            Return
        End If

        'マウスオーバー時にホイールだけでViewを操作するためフォーカスを設定
        Me._baseWorkAreaPanel.Focus()

    End Sub

    ''' <summary>
    ''' The setter only replaces the reference; it does not re-parent the new panel or attach the
    ''' MouseEnter handler that InitializeUnitForm attached to the first one.
    ''' </summary>
    Public Property DocumentWorkArea() As System.Windows.Forms.Panel
        Get
            Return _documentWorkAreaPanel
        End Get
        Set(ByVal Value As System.Windows.Forms.Panel)
            _documentWorkAreaPanel = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads straight through to the document, so ActiveUnitDocument must be set before this is
    ''' used.
    ''' </summary>
    Public ReadOnly Property ActiveGroup() As Group
        Get
            Return _activeUnitDocument.ActiveGroup
        End Get

    End Property

    ''' <summary>
    ''' BeforeEditModeChange can cancel the change; if it does, the mode, controls and handlers stay
    ''' as they were, but AfterEditModeChange still runs and refreshes the status message.
    ''' </summary>
    Public Overridable Property EditMode() As EditModeKeys
        Get
            Return _editMode
        End Get

        Set(ByVal Value As EditModeKeys)
            Dim cancel As Boolean = False
            Me.BeforeEditModeChange(Value, cancel)
            If Not cancel Then
                If Not _containerForm Is Nothing Then
                    ' Acting only when the mode really changes keeps the handler from being
                    ' attached twice when グループの分類 is set again; VB would otherwise call it twice
                    ' per click. Removing a handler that is not attached does nothing.
                    If Not _containerForm.GroupDiagramForm Is Nothing AndAlso Value <> _editMode Then
                        If Value = EditModeKeys.グループの分類 Then
                            AddHandler _containerForm.GroupDiagramForm.AddGroupButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                        Else
                            RemoveHandler _containerForm.GroupDiagramForm.AddGroupButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                        End If
                    End If
                End If
                _editMode = Value
                ' Before InitializeUnitForm the mode is only stored, because the controls below do
                ' not exist yet.
                If _initializeUnitFormCalled Then
                    Select Case _editMode
                        Case EditModeKeys.設計内容の入力
                            Me._registButton.Text = "設計内容を登録..."
                            Me._registButton.Enabled = True
                            Me._removeButton.Enabled = False
                            Me._removeButton.Text = "設計内容を削除..."
                            Me._cancelButton.Enabled = False
                            Me._groupTitleLabel.Visible = False
                            Me._groupLabel.Visible = False
                            Me._newGroupMessageLabel.Visible = True
                            Me._groupComboBox.Visible = False
                            Me._nextGroupButton.Visible = False
                            Me._previousGroupButton.Visible = False
                            Me._summaryTitleLabel.Visible = False
                            Me._summaryTextBox.Visible = False
                            Me._registButton.Visible = True
                            Me._cancelButton.Visible = True
                            Me._setGroupButton.Visible = False
                            If Not Me._containerForm Is Nothing Then
                                Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                            End If
                            ' Clears the inputs, records the empty state as the baseline for
                            ' IsEdited, and clears the active group so the next registration
                            ' starts a new group.
                            Me.ResetPage()
                            Me.SaveControlValues()
                            Me._activeUnitDocument.ActiveGroup = Nothing
                        Case EditModeKeys.設計内容の変更
                            Me._registButton.Text = "変更内容を保存..."
                            Me._registButton.Enabled = True
                            Me._removeButton.Enabled = True
                            Me._removeButton.Text = "設計内容を削除..."
                            Me._cancelButton.Enabled = False
                            Me._groupLabel.Visible = False
                            Me._groupTitleLabel.Visible = True
                            Me._newGroupMessageLabel.Visible = False
                            Me._nextGroupButton.Visible = True
                            Me._previousGroupButton.Visible = True
                            Me._summaryTitleLabel.Visible = True
                            Me._summaryTextBox.Visible = True
                            Me._summaryTextBox.ReadOnly = False
                            Me._registButton.Visible = True
                            Me._cancelButton.Visible = True
                            Me._setGroupButton.Visible = False
                            If Not Me._containerForm Is Nothing Then
                                Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                            End If
                            ' After refilling the list, the first group is selected if nothing was
                            ' kept; that selection raises SelectedIndexChanged, which activates
                            ' the group and loads the page.
                            Me.RefreshGroupComboBox()
                            If Me._groupComboBox.SelectedItem Is Nothing AndAlso Me._groupComboBox.Items.Count > 0 Then
                                Me._groupComboBox.SelectedItem = Me._groupComboBox.Items(0)
                            End If
                            Me._groupComboBox.Visible = True
                        Case EditModeKeys.グループの分類
                            Me._newGroupMessageLabel.Visible = False
                            Me._registButton.Enabled = False
                            Me._removeButton.Enabled = True
                            Me._removeButton.Text = "グループ割当を解除..."
                            Me._cancelButton.Enabled = False
                            Me._groupLabel.Visible = False
                            Me._groupTitleLabel.Visible = True
                            Me._groupComboBox.Visible = True
                            Me._nextGroupButton.Visible = True
                            Me._previousGroupButton.Visible = True
                            Me._summaryTitleLabel.Visible = True
                            Me._summaryTextBox.Visible = True
                            Me._summaryTextBox.ReadOnly = True
                            Me._registButton.Visible = False
                            Me._cancelButton.Visible = False
                            ' Moved to the bottom-right corner using the current client size, one
                            ' margin up from the bottom.
                            Me._setGroupButton.Location = New Point(Me.ClientSize.Width - Me._setGroupButton.Width - ZALLALORConstants.FormMarginLeft, Me.ClientSize.Height - Me._setGroupButton.Height - ZALLALORConstants.ControlMargin)
                            Me._setGroupButton.Visible = True
                            If Not Me._containerForm Is Nothing Then
                                Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
                            End If
                    End Select
                    ' SetButtonEnabled runs after the branch above, so its file-mode rules
                    ' override the Enabled values the branch just set.
                    Me._cancelStorePage = False
                    SetButtonEnabled()
                End If
            End If
            Me.AfterEditModeChange()
        End Set
    End Property
    ''' <summary>
    ''' Hook that runs before a mode change; a subclass sets cancel to True to keep the current
    ''' mode. The parameter is ByRef so that assignment reaches the setter.
    ''' </summary>
    Protected Overridable Sub BeforeEditModeChange(ByVal newEditMode As EditModeKeys, Optional ByRef cancel As Boolean = False)

    End Sub
    Protected Overridable Sub AfterEditModeChange()
        RefreshMessage()
    End Sub
    ''' <summary>
    ''' For an evaluated document it always shows the evaluated notice and ignores the mode; for
    ''' mode None it leaves the status bar text as it was.
    ''' </summary>
    Public Overridable Sub RefreshMessage()
        If _root.ActiveDocument.Properties.Evaluated Then
            _root.MainWindow.StatusLabel.Text = "評価済みの物件ファイルです。変更できません。"
            Exit Sub
        End If
        Select Case Me.EditMode
            Case EditModeKeys.設計内容の入力
                _root.MainWindow.StatusLabel.Text = "新しい設計内容を入力し、[設計内容を登録]ボタンをクリックしてください。"
            Case EditModeKeys.設計内容の変更
                _root.MainWindow.StatusLabel.Text = "設計内容を変更し、[変更内容を保存]ボタンをクリックしてください。"
            Case EditModeKeys.グループの分類
                _root.MainWindow.StatusLabel.Text = "割り当てを変更するグループと住戸を選択し、[選択したグループを住戸に割り当てる]ボタンをクリックしてください。"
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the document's Groups and keeps the previous selection only if that
    ''' same Group object is still present, so after a group is removed nothing is selected. With no
    ''' document set, the list is left empty.
    ''' </summary>
    Public Overridable Sub RefreshGroupComboBox()
        Dim selected As Group = Nothing
        With Me._groupComboBox
            If Not .SelectedItem Is Nothing Then
                selected = CType(.SelectedItem, Group)
            End If
            .Items.Clear()
            If Not _activeUnitDocument Is Nothing Then
                Dim gp As Group
                For Each gp In Me._activeUnitDocument.Groups
                    .Items.Add(gp)
                Next
                If Not selected Is Nothing AndAlso .Items.Contains(selected) Then
                    .SelectedItem = selected
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Index is below zero when there is no item to paint. The group text is split at a tab: the
    ''' first part is centred in a 49-pixel colour swatch, with the text colour chosen by whether
    ''' the group colour is dark, and the second part is drawn to the right of the swatch only in
    ''' the drop-down list, not in the closed box. For example, with the bounds' left edge at 0 and
    ''' a first part 20 pixels wide, it is drawn at x = (50 - 20) \ 2 = 15.
    ''' </summary>
    Protected Overridable Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim grp As Group = CType(_groupComboBox.Items(e.Index), Group)
        Dim col As Color = grp.GroupColor
        Dim rc As Rectangle = e.Bounds
        Dim str As String = grp.ToString
        Dim strArray() As String = str.Split(New Char() {ControlChars.Tab})
        ' The swatch is 49 pixels wide, 3 pixels shorter than the item and moved down 1 pixel,
        ' which leaves a small gap above and below it.
        rc.Width = _groupBoxWidth - 1
        rc.Height -= 3
        rc.Y += 1
        e.DrawBackground()
        Using sb As New SolidBrush(col)
            e.Graphics.FillRectangle(sb, rc)
            e.Graphics.DrawRectangle(Pens.Black, rc)
            Dim sz As SizeF = e.Graphics.MeasureString(strArray(0), _groupComboBox.Font)
            e.Graphics.DrawString(strArray(0), _groupComboBox.Font, If(ZALLALORConstants.IsDark(col), SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                                 CSng(e.Bounds.Left + (_groupBoxWidth - CLng(sz.Width)) \ 2), e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2 + 1)
            ' ComboBoxEdit is set when painting the closed box, which is too narrow for the second
            ' part of the text.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                e.Graphics.DrawString(strArray(1), _groupComboBox.Font, If(CBool(e.State And DrawItemState.Selected), SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                                     CSng(e.Bounds.X + _groupBoxWidth + 2), e.Bounds.Top + (e.Bounds.Height - CLng(sz.Height)) \ 2 + 1)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The navigation buttons follow the selected index: with 3 groups, index 0 enables only next,
    ''' index 2 enables only previous, and no selection disables both. After that, a new evaluated
    ''' file turns off register, cancel and remove and stops. In the 変更, 建設 and 変更建設 file modes, the
    ''' change mode enables all three only for a group that is Editable and whose status is not
    ''' 新規設計. Other file modes change only the cancel button.
    ''' </summary>
    Protected Overridable Sub SetButtonEnabled()
        If Not _groupComboBox.SelectedItem Is Nothing Then
            If _groupComboBox.SelectedIndex > 0 Then
                _previousGroupButton.Enabled = True
            Else
                _previousGroupButton.Enabled = False
            End If
            If _groupComboBox.SelectedIndex < _groupComboBox.Items.Count - 1 Then
                _nextGroupButton.Enabled = True
            Else
                _nextGroupButton.Enabled = False
            End If
        Else
            _previousGroupButton.Enabled = False
            _nextGroupButton.Enabled = False
        End If


        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 And _document.Properties.Evaluated Then
            _registButton.Enabled = False
            _cancelButton.Enabled = False
            _removeButton.Enabled = False
            Exit Sub
        End If

        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 _
            Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
            Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then


            If Me.EditMode = EditModeKeys.設計内容の変更 Then
                Dim grp As Group = CType(Me._groupComboBox.SelectedItem, Group)
                If Not grp Is Nothing AndAlso grp.Status <> GroupCreationTypeKeys.新規設計 AndAlso grp.Editable Then
                    _removeButton.Enabled = True
                    _registButton.Enabled = True
                    _cancelButton.Enabled = True
                Else
                    _removeButton.Enabled = False
                    _registButton.Enabled = False
                    _cancelButton.Enabled = False
                End If
            ElseIf Me.EditMode = EditModeKeys.設計内容の入力 Then
                _removeButton.Enabled = False
                _registButton.Enabled = True
                _cancelButton.Enabled = True
            End If
        Else
            If Me.EditMode = EditModeKeys.設計内容の変更 Or Me.EditMode = EditModeKeys.設計内容の入力 Then
                _cancelButton.Enabled = True
            Else
                _cancelButton.Enabled = False
            End If

        End If


    End Sub

    ''' <summary>
    ''' Switching AutoScroll off and back on makes the base panel recompute its scrolling for the
    ''' current content; it is skipped before the panel exists or when auto-scroll is off.
    ''' </summary>
    Public Overrides Sub ResetScroll()
        MyBase.ResetScroll()
        If Not _baseWorkAreaPanel Is Nothing AndAlso _baseWorkAreaPanel.AutoScroll Then
            _baseWorkAreaPanel.AutoScroll = False
            _baseWorkAreaPanel.AutoScroll = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the inputs through the base class, then resets the work area's scrolling.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ResetScroll()
    End Sub

    ''' <summary>
    ''' Reloads the inputs from the group, records them as the unedited baseline, then resets
    ''' scrolling.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SaveControlValues()
        ResetScroll()
    End Sub

    ''' <summary>
    ''' Writes the inputs into the document's DestGroup through the base class;
    ''' RegistButtonClickEvent and SearchPreexistingGroup set DestGroup before calling it.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
    End Sub
    ''' <summary>
    ''' Handler shape for mode-change notifications; it goes through the EditMode setter, so the
    ''' veto hook and the layout changes still apply.
    ''' </summary>
    Public Overridable Sub EditModeChanged(ByVal sender As Object, ByVal newMode As EditModeKeys)
        EditMode = newMode
    End Sub

    Public Property ActiveUnitDocument() As GroupDocumentBase
        Get
            Return _activeUnitDocument
        End Get
        Set(ByVal Value As GroupDocumentBase)
            _activeUnitDocument = Value
        End Set
    End Property

    ''' <summary>
    ''' Fetches the container form on first use when the constructor left it unset, as the
    ''' parameterless constructor does.
    ''' </summary>
    Public ReadOnly Property ContainerForm() As DwellingUnitContainer
        Get
            If _containerForm Is Nothing Then
                _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住戸).ContainerForm, DwellingUnitContainer)
            End If
            Return _containerForm
        End Get
    End Property

    ''' <summary>
    ''' Moves a description control into the container's description area, makes that area as tall
    ''' as the control, and pins it to the bottom of the split container's first panel. For example,
    ''' a first panel 500 pixels tall and a control 120 tall put the area's top at 380. A control
    ''' that is already there is left alone.
    ''' </summary>
    Protected Overridable Sub ConnectDescription(ByVal container As Control)
        If container.Parent Is ContainerForm.DescriptionContainer Then
            Return
        End If

        container.Parent = ContainerForm.DescriptionContainer
        ContainerForm.DescriptionContainer.Height = container.Height
        ContainerForm.DescriptionContainer.Location = New Point(ContainerForm.DescriptionContainer.Left, ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - ContainerForm.DescriptionContainer.Height)
        container.Dock = DockStyle.Fill
        container.BringToFront()
        container.Visible = True
    End Sub

    ''' <summary>
    ''' Undoes ConnectDescription: the control is hidden, undocked so it stops filling its parent,
    ''' and returned to this form.
    ''' </summary>
    Protected Overridable Sub ReleaseDescription(ByVal container As Control)
        container.Visible = False
        container.Dock = DockStyle.None
        container.Parent = Me
    End Sub

    Protected ReadOnly Property RankComboBox() As ComboBox
        Get
            Return Me._rankComboBox
        End Get
    End Property
    Protected ReadOnly Property GroupComboBox() As ComboBox
        Get
            Return Me._groupComboBox
        End Get
    End Property
    Protected ReadOnly Property SummaryTextBox() As TextBox
        Get
            Return _summaryTextBox
        End Get
    End Property


    Protected ReadOnly Property RemoveButton() As Button
        Get
            Return _removeButton
        End Get
    End Property
    Protected ReadOnly Property RegistButton() As Button
        Get
            Return _registButton
        End Get
    End Property
    Protected ReadOnly Property Cancel_Button() As Button
        Get
            Return _cancelButton
        End Get
    End Property

    ''' <summary>
    ''' The outer scrolling panel, as opposed to DocumentWorkArea, which is the subclass panel
    ''' inside it.
    ''' </summary>
    Public ReadOnly Property WorkArea() As Panel
        Get
            Return _baseWorkAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Runs when the user or code changes the selected group. Leaving the active group with unsaved
    ''' edits asks first, and the answer No puts the old selection back. Otherwise the page is
    ''' cleared, any printing of the list layout is stopped, and the group is activated. The
    ''' container is told unless it started the change, and the summary is loaded before the new
    ''' baseline is recorded. Button states are updated even when nothing is selected.
    ''' </summary>
    Protected Overridable Sub GroupComboBoxSelectedIndexChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._groupComboBoxSelectedItemChangeEventCancel Then
            Exit Sub
        End If

        If Not Me._groupComboBox.SelectedItem Is Nothing Then
            Dim selectedGp As Belsara.DocumentObjects.Group = CType(Me._groupComboBox.SelectedItem, Belsara.DocumentObjects.Group)

            ' Selecting the group that is already active skips the prompt.
            If Not selectedGp Is Me._activeUnitDocument.ActiveGroup Then
                If Me.IsEdited Then
                    If MessageBox.Show("グループを切り替えると編集中の内容はキャンセルされます。" & vbNewLine & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                        Me._groupComboBoxSelectedItemChangeEventCancel = True
                        ' Putting the old selection back raises SelectedIndexChanged again; the
                        ' flag makes that call exit at once.
                        Me._groupComboBox.SelectedItem = Me._activeUnitDocument.ActiveGroup
                        Me._groupComboBoxSelectedItemChangeEventCancel = False
                        Exit Sub
                    End If
                End If
            End If
            Me.ResetPage()
            If _activeUnitDocument.PrintingFlg Then
                'リストのレイアウトを出力中にアクティブグループが切り替わる場合印刷をキャンセル
                _activeUnitDocument.PrintingFlg = False
            End If
            selectedGp.Activate()
            If Not _eventFromContainerForm Then
                Me.ContainerForm.RefreshActiveGroup(selectedGp)
            End If
            ' Filled in before SaveControlValues, so the loaded summary counts as unedited.
            Me._summaryTextBox.Text = selectedGp.Summary
            Me.SaveControlValues()
        End If

        Me.SetButtonEnabled()

    End Sub

    ''' <summary>
    ''' Default text for the summary in the registration dialog; the base returns an empty string,
    ''' which the change branch of RegistButtonClickEvent treats as having no default.
    ''' </summary>
    Protected Overridable Function CreateDefaultSummary() As String
        '新規入力の場合ダイアログのデフォルト要約文字列として呼び出される関数
        Return ""
    End Function

    ''' <summary>
    ''' Uses the container form's EditMode, not this form's. A registered group with identical data,
    ''' other than the active one, blocks registration in a 新規 file and is offered for reuse in
    ''' other file modes. In input mode it adds a group, or reuses the match, and fills it from the
    ''' dialog and the page. In change mode it updates the active group. Either way the chosen rooms
    ''' are taken out of every other group.
    ''' </summary>
    Protected Overridable Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        If _activeUnitDocument Is Nothing Then
            Exit Sub
        End If

        Dim preexistingGroup As Group = Nothing
        If Me.ContainerForm.EditMode = EditModeKeys.設計内容の入力 _
            Or Me.ContainerForm.EditMode = EditModeKeys.設計内容の変更 Then
            Dim searchedGroup As Group = SearchPreexistingGroup()
            ' A match with the active group itself is not a duplicate, as when the change mode
            ' saves content that has not changed.
            If Not searchedGroup Is Nothing AndAlso Not searchedGroup Is _activeUnitDocument.ActiveGroup Then
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    ' IndexOf is zero-based, so the group at index 0 is shown to the user as
                    ' グループ1.
                    MessageBox.Show("グループ" & (searchedGroup.IndexOf + 1).ToString & "に同じ設計内容が登録されています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    preexistingGroup = searchedGroup
                End If
            End If
        End If

        If Me.ContainerForm.EditMode = EditModeKeys.設計内容の入力 Then
            With New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.新規登録)
                AddHandler .OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler .InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                ' Proposes the next number: with 3 groups the dialog shows 4.
                .GroupNumber = Me._activeUnitDocument.Groups.Count + 1
                .DiagramDrawingEditer.ActiveItem = Nothing
                .Summary = Me.CreateDefaultSummary
                If .ShowDialog(Me) = DialogResult.OK Then
                    Dim result As DialogResult = DialogResult.Yes
                    If Not preexistingGroup Is Nothing Then
                        Dim str As String = "グループ" & (preexistingGroup.IndexOf + 1).ToString
                        result = MessageBox.Show(str & "に同じ設計内容が登録されています。" & vbNewLine & _
                             "選択した住戸を" & str & "に割り当てますか?" & vbNewLine & vbNewLine & _
                             "「いいえ」を選んだ場合、設計内容は登録されません。", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    End If
                    ' The result starts as Yes, so without a duplicate the group is registered at
                    ' once; answering No to the duplicate prompt registers nothing.
                    If result = DialogResult.Yes Then
                        ' Stops Groups.Add from activating the new group; SetActiveGroup also
                        ' returns early while this flag is set. It is cleared again at the end of
                        ' this block.
                        Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True 'グループAdd時にアクティベートされてしまうので抑止する
                        Dim new_grp As Group = Nothing
                        If Not preexistingGroup Is Nothing Then
                            new_grp = preexistingGroup
                        Else
                            new_grp = Me._activeUnitDocument.Groups.Add
                            ' Only a new group takes its status and the dialog's summary; a reused
                            ' group keeps its own summary.
                            new_grp.SetActiveStatus()
                            new_grp.Summary = .Summary
                        End If
                        new_grp.Editable = True
                        new_grp.Activate()

                        ' 0 means the document has no receipt number; 1 means it has one and the
                        ' dialog supplied a reason; 10 means it has one but no reason. Only 1
                        ' records a GroupModifyReason, and in this input branch 10 still registers
                        ' the group.
                        Dim _reason As Short = 0
                        If _document.Properties.ReceiptNumber.Length > 0 Then
                            '既存設計
                            If .ModifyReason <> GroupModifyReasonKeys.None Then
                                '既存設計・ 修正理由入力済み
                                _reason = 1
                            Else
                                '既存設計・ 修正理由未入力
                                _reason = 10
                            End If
                        End If
                        If _reason = 1 Then
                            Dim new_rsn As GroupModifyReason = CType(new_grp.ModifyReasons.Add(), GroupModifyReason)
                            new_rsn.ModifyReason = .ModifyReason
                            new_rsn.OtherText = .ModifyReasonOtherText
                            new_rsn.RevisionHistoryKey = GroupModifyReason.UndefinedRevisionHistoryKey
                        End If
                        ' Converts the dialog's selected diagram items into rooms that
                        ' ToValidUnits accepts.
                        Dim selectedRooms() As DiagramRoom = _document.DiagramRoot.Rooms.ToValidUnits(CType(.DiagramDrawingEditer.SelectedItems, IEnumerable(Of DiagramDrawingItem)))
                        ' The second argument is True for a new group and False when reusing an
                        ' existing one.
                        new_grp.AddRooms(selectedRooms, If(preexistingGroup Is Nothing, True, False))

                        ' A room belongs to at most one group, so the chosen rooms are removed
                        ' from every other group.
                        For Each gp As Group In Me._activeUnitDocument.Groups
                            If Not gp Is new_grp Then
                                For Each room As DiagramRoom In selectedRooms
                                    If gp.UnitList.Contains(room) Then
                                        gp.UnitList.Remove(room)
                                    End If
                                Next
                            End If
                        Next

                        ' Only a new group has the page's inputs stored into it; a reused group
                        ' already holds identical data.
                        If preexistingGroup Is Nothing Then
                            Me._activeUnitDocument.DestGroup = new_grp
                            Me.StorePage()
                        End If

                        ' The combo box gets the new item directly instead of being rebuilt; then
                        ' the container's list is refreshed and the page is cleared for the next
                        ' entry, with no active group.
                        Me._groupComboBox.Items.Add(new_grp)
                        Me.ContainerForm.RefreshGroupList()
                        Me.ResetPage()
                        Me._activeUnitDocument.ActiveGroup = Nothing

                        Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = False
                    End If
                End If
                ' Handlers are removed and the dialog disposed whether or not it returned OK.
                RemoveHandler .OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler .InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                .Dispose()
            End With

        ElseIf Me.ContainerForm.EditMode = EditModeKeys.設計内容の変更 Then
            With New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.上書き保存)
                AddHandler .OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler .InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                ' Summary precedence: text the user typed that differs from the group's summary,
                ' then a non-empty CreateDefaultSummary, then the box's text. For example, box
                ' "A", group "A" and default "B" give "B".
                .GroupNumber = _activeUnitDocument.ActiveGroup.Number
                If Not _summaryTextBox.Text = _activeUnitDocument.ActiveGroup.Summary Then
                    .Summary = _summaryTextBox.Text
                Else
                    Dim newSmmary As String = Me.CreateDefaultSummary
                    If newSmmary.Length > 0 Then
                        .Summary = newSmmary
                    Else
                        .Summary = _summaryTextBox.Text
                    End If
                End If
                .PreviousSummary = _activeUnitDocument.ActiveGroup.Summary
                If .ShowDialog(Me) = DialogResult.OK Then

                    Dim _reason As Short = 0
                    If _document.Properties.ReceiptNumber.Length > 0 Then
                        '既存設計
                        If .ModifyReason <> GroupModifyReasonKeys.None Then
                            '既存設計・ 修正理由入力済み
                            _reason = 1
                        Else
                            '既存設計・ 修正理由未入力
                            _reason = 10
                        End If
                    End If
                    ' Reason 10 (a receipt number but no reason) saves nothing; 0 and 1 go ahead.
                    If _reason = 0 OrElse _reason = 1 Then

                        If _reason = 1 Then
                            Dim new_rsn As GroupModifyReason = CType(_activeUnitDocument.ActiveGroup.ModifyReasons.Add(), GroupModifyReason)
                            new_rsn.ModifyReason = .ModifyReason
                            new_rsn.OtherText = .ModifyReasonOtherText
                            new_rsn.RevisionHistoryKey = GroupModifyReason.UndefinedRevisionHistoryKey
                        End If

                        _activeUnitDocument.ActiveGroup.Summary = .Summary
                        Dim selectedRooms() As DiagramRoom = _document.DiagramRoot.Rooms.ToValidUnits(CType(.DiagramDrawingEditer.SelectedItems, IEnumerable(Of DiagramDrawingItem)))
                        ' Passes True here, as for a newly created group in the input branch.
                        _activeUnitDocument.ActiveGroup.AddRooms(selectedRooms, True)

                        For Each gp As Group In Me._activeUnitDocument.Groups
                            If Not gp Is _activeUnitDocument.ActiveGroup Then
                                For Each room As DiagramRoom In selectedRooms
                                    If gp.UnitList.Contains(room) Then
                                        gp.UnitList.Remove(room)
                                    End If
                                Next
                            End If
                        Next

                        ' DestGroup is pointed at the active group so StorePage writes the inputs
                        ' into it; the lists are then refreshed and the saved state becomes the
                        ' new baseline for IsEdited.
                        _activeUnitDocument.DestGroup = _activeUnitDocument.ActiveGroup
                        StorePage()
                        Me.RefreshGroupComboBox()
                        Me.ContainerForm.RefreshGroupList()
                        Me.SaveControlValues()
                    End If

                End If
                RemoveHandler .OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler .InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                .Dispose()
            End With
        End If

    End Sub
    ''' <summary>
    ''' Hook that receives the dialog's OK click. In グループの分類 mode it is also attached to the diagram
    ''' form's AddGroupButton_Clicked, and SetGroupButtonClickEvent calls it directly and stops if
    ''' the hook sets Cancel.
    ''' </summary>
    Protected Overridable Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
    End Sub
    ''' <summary>
    ''' Hook attached to the dialog's InitializeRoomSelection event for the life of each dialog.
    ''' </summary>
    Protected Overridable Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
    End Sub

    ''' <summary>
    ''' Assigns the rooms selected in the group diagram to the group selected in the combo box, only
    ''' in グループの分類 mode. It needs both a group and at least one diagram item, lets the hook cancel,
    ''' and asks before overwriting rooms whose drawing items already appear in any drawing style.
    ''' Finally the rooms are removed from every other group.
    ''' </summary>
    Protected Overridable Sub SetGroupButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._editMode <> EditModeKeys.グループの分類 Then
            Exit Sub
        End If
        If Me._groupComboBox.SelectedItem Is Nothing Then
            MessageBox.Show("設定するグループを選択してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me._groupComboBox.Focus()
            Exit Sub
        End If
        If Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems.Count = 0 Then
            MessageBox.Show("住戸を選択してからクリックしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim aarg As New GroupConfirmDialog_OkButtonClickEventArgs
        aarg.DDE = Me._containerForm.GroupDiagramForm.DiagramDrawingEditer
        Me.OnGroupConfirmDialog_OKButtonClicked(aarg)
        If aarg.Cancel Then
            Exit Sub
        End If

        Dim selGrp As Group = CType(Me._groupComboBox.SelectedItem, Group)
        Dim selectedRooms() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(CType(Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems, IEnumerable(Of DiagramDrawingItem)))

        Dim over As Boolean = False
        ' The first selected room with a drawing item in any style is enough; the GoTo leaves all
        ' three loops at once.
        For Each style As DiagramDrawingStyle In Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.DrawingStyles
            For Each room As DiagramRoom In selectedRooms
                For Each item As DiagramDrawingItem In room.DrawingItems
                    If style.DrawingItems.Contains(item) Then
                        over = True
                        GoTo BREAK_EXIT
                    End If
                Next
            Next
        Next
BREAK_EXIT:

        If over Then
            If MessageBox.Show("選択範囲には設計内容が割り当て済みの住戸が含まれています。" & vbNewLine & _
                           "上書きされますがよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        selGrp.AddRooms(selectedRooms, False)

        ' The groups come from the form of the active work page, not from this form's document;
        ' the cast raises InvalidCastException if that form is not a UnitWorkPageFormBase.
        Dim ugdb As GroupDocumentBase = (CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)).ActiveUnitDocument
        For Each gp As Group In ugdb.Groups
            If Not gp Is selGrp Then
                For Each room As DiagramRoom In selectedRooms
                    If gp.UnitList.Contains(room) Then
                        gp.UnitList.Remove(room)
                    End If
                Next
            End If
        Next

        _containerForm.GroupDiagramForm.RefreshGroupList()
    End Sub

    ''' <summary>
    ''' Moves the selection one step, which raises the selection handler and updates the buttons. At
    ''' the first item, focus goes to the next button when there are at least two items, otherwise
    ''' to the combo box. For example, with 3 items, pressing previous at index 1 selects index 0
    ''' and focuses next.
    ''' </summary>
    Protected Overridable Sub GroupNavigationButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _groupComboBox Is Nothing Then
            If sender Is _previousGroupButton Then
                If _groupComboBox.SelectedIndex > 0 Then
                    _groupComboBox.SelectedIndex -= 1
                    If _groupComboBox.SelectedIndex = 0 Then
                        If _groupComboBox.Items.Count > 1 Then
                            _nextGroupButton.Focus()
                        Else
                            _groupComboBox.Focus()
                        End If
                    End If
                End If
            ElseIf sender Is _nextGroupButton Then
                If _groupComboBox.SelectedIndex < _groupComboBox.Items.Count - 1 Then
                    _groupComboBox.SelectedIndex += 1
                    If _groupComboBox.SelectedIndex = _groupComboBox.Items.Count - 1 Then
                        ' At the last item, focus goes to the previous button if it is enabled,
                        ' otherwise to the combo box.
                        If _previousGroupButton.Enabled Then
                            _previousGroupButton.Focus()
                        Else
                            _groupComboBox.Focus()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' In change mode it deletes the selected group after confirmation. In グループの分類 mode it removes
    ''' the selected rooms from all groups; in files other than 新規, each room must first have a
    ''' current modify record that contains the active work page's key.
    ''' </summary>
    Protected Overridable Sub RemoveButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        If _editMode = EditModeKeys.設計内容の変更 AndAlso Not _groupComboBox.SelectedItem Is Nothing Then
            Dim activeGp As Group
            activeGp = CType(Me._groupComboBox.SelectedItem, Group)
            Dim logic As Integer = Me._groupComboBox.SelectedIndex
            Dim msg As String = "グループNo." & activeGp.Number.ToString & _
                                vbNewLine & "設計内容の要約:" & activeGp.Summary & _
                                vbNewLine & "を削除してもよろしいですか?"
            If MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                _activeUnitDocument.Groups.Remove(activeGp)
                Me.RefreshGroupComboBox()
                If Me._groupComboBox.Items.Count > 0 Then
                    ' Keeps the same position if it still exists, otherwise goes back to the first
                    ' item. For example, deleting index 2 of 3 leaves indexes 0 and 1, so index 0
                    ' is selected; deleting index 0 of 3 selects index 0, the group that was
                    ' second.
                    If logic <= Me._groupComboBox.Items.Count - 1 Then
                        Me._groupComboBox.SelectedIndex = logic
                    Else
                        Me._groupComboBox.SelectedIndex = 0
                    End If
                Else
                    ' With no groups left, it clicks the container's add-planning button.
                    Me.ContainerForm._addPlanningToolStripButton.PerformClick()
                End If
                Me.ContainerForm.RefreshGroupList()
            End If
        ElseIf _editMode = EditModeKeys.グループの分類 Then
            If _containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems.Count = 0 Then
                MessageBox.Show("住戸を選択してからクリックしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim ugdb As GroupDocumentBase = (CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)).ActiveUnitDocument
            Dim selectedRooms() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(CType(_containerForm.GroupDiagramForm.DiagramDrawingEditer.SelectedItems, IEnumerable(Of DiagramDrawingItem)))
            If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                Dim fChk As Boolean = False
                For Each room As DiagramRoom In selectedRooms
                    ' A single room without a current modify record, or whose record lacks this
                    ' page's key, cancels the whole operation.
                    Dim ugroom As ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(room)
                    If ugroom Is Nothing Then
                        fChk = True
                        Exit For
                    End If
                    If Not ugroom.ModifyItems.Contains(_document.ActiveWorkPage.Key) Then
                        fChk = True
                        Exit For
                    End If
                Next
                If fChk Then
                    MessageBox.Show("変更設計対象外の住戸が選択されています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            If MessageBox.Show("選択されている住戸のグループ割り当てを解除してもよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                Exit Sub
            End If

            ' UnitRenewal pages keep their groups in InputGroups, so rooms are removed there
            ' instead of from the document's Groups.
            If Not _root.ActiveDocument.ActiveWorkPage Is Nothing AndAlso TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitRenewal Then
                Dim f As UnitRenewal = CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitRenewal)
                For Each room As DiagramRoom In selectedRooms
                    For Each gp As Group In f.InputGroups
                        If gp.UnitList.Contains(room) Then
                            gp.UnitList.Remove(room)
                        End If
                    Next
                Next
            Else
                For Each room As DiagramRoom In selectedRooms
                    For Each gp As Group In ugdb.Groups
                        If gp.UnitList.Contains(room) Then
                            gp.UnitList.Remove(room)
                        End If
                    Next
                Next
            End If

            _containerForm.GroupDiagramForm.RefreshGroupList()
        End If
    End Sub

    ''' <summary>
    ''' Asks only when the page has edits. Input mode clears the page, change mode reloads it from
    ''' the active group, and both record the result as the new baseline.
    ''' </summary>
    Protected Overridable Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsEdited Then
            If MessageBox.Show("設計内容を編集前の状態に戻します。" & vbNewLine & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If
        If _editMode = EditModeKeys.設計内容の入力 Then
            Me.ResetPage()
            Me.SaveControlValues()
        ElseIf _editMode = EditModeKeys.設計内容の変更 Then
            Me.RefreshPage()
            Me.SaveControlValues()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the form is being constructed. It widens the title bar and sizes the base
    ''' panel to the full width, ending one margin above the cancel button when that button exists.
    ''' </summary>
    Private Sub UnitWorkPageFormBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If _initializing Then
            Exit Sub
        End If

        If Not _titleLabel Is Nothing Then
            _titleLabel.Width = ClientSize.Width
        End If

        If Not Me._baseWorkAreaPanel Is Nothing Then

            If Not Me._cancelButton Is Nothing Then
                Me._baseWorkAreaPanel.Size = New Size(ClientSize.Width, _cancelButton.Top - Me._baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            Else
                Me._baseWorkAreaPanel.Size = New Size(ClientSize.Width, ClientSize.Height - Me._baseWorkAreaPanel.Top)
            End If

            ' Labels whose names start with this prefix are stretched to the panel width minus
            ' twice their left offset, and 13 pixels less when the vertical scroll bar shows. For
            ' example, width 600 and left 10 give 580, or 567 with the scroll bar.
            Dim strStart As String = "_headerUnderLineLabel"
            Dim ctls() As Control = GetAllControls(Me)
            For Each ctl As Control In ctls
                If TypeOf ctl Is Label AndAlso ctl.Name.Length >= strStart.Length AndAlso _
                    ctl.Name.Substring(0, strStart.Length) = strStart Then
                    Dim lb As Label = CType(ctl, Label)
                    Dim wd As Integer = Me._baseWorkAreaPanel.ClientSize.Width - ctl.Left * 2
                    If Me._baseWorkAreaPanel.VerticalScroll.Visible Then
                        wd -= 13
                    End If
                    lb.Size = New Size(wd, ctl.Height)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' When the document's active group changes, the page reloads from the group and the reloaded
    ''' values become the baseline for IsEdited.
    ''' </summary>
    Private Sub _activeUnitDocument_ActiveGroupChanged() Handles _activeUnitDocument.ActiveGroupChanged
        RefreshPage()
        SaveControlValues()
    End Sub

    ''' <summary>
    ''' Called to select a group from outside this form. It does nothing while
    ''' Groups.ActiveGroupChangeEventCancel is set, and it leaves the selection unchanged if gp is
    ''' not in the list. The flag stops the selection handler from calling the container back, and
    ''' the Finally block clears it even if the handler throws.
    ''' </summary>
    Public Sub SetActiveGroup(ByVal gp As Group)
        Try
            If Not _activeUnitDocument Is Nothing Then
                If _activeUnitDocument.Groups.ActiveGroupChangeEventCancel Then
                    Exit Sub
                End If
            End If

            If Not _groupComboBox Is Nothing Then
                _eventFromContainerForm = True
                Dim item As Object
                For Each item In _groupComboBox.Items
                    If item Is gp Then
                        _groupComboBox.SelectedItem = item
                        GoTo BREAK_EXIT
                    End If
                Next
            End If
BREAK_EXIT:
        Finally
            _eventFromContainerForm = False
        End Try
    End Sub
    ''' <summary>
    ''' sourceGroupと同じ設定値を持つグループを検索
    ''' </summary>
    Public Function SearchGroupDataSet(ByVal sourceGroup As Group) As Group
        ' Returns Nothing for a DocumentUnitRenewal document. Otherwise it returns the first group
        ' whose DataDictionary has the same count and, for every key in the source, the same
        ' value; equal counts plus all source keys present mean the two sets of keys match. For
        ' example, {1:"a", 2:"b"} and {1:"a", 2:"c"} fail at key 2. The source group itself
        ' matches if it is in Groups.
        Dim gp As Group = Nothing
        If TypeOf ActiveUnitDocument Is DocumentUnitRenewal Then
        Else
            For Each item As Group In ActiveUnitDocument.Groups
                If item.DataDictionary.Count = sourceGroup.DataDictionary.Count Then
                    Dim fChk As Boolean = True
                    For Each key As Integer In sourceGroup.DataDictionary.Keys
                        If Not item.DataDictionary.ContainsKey(key) Then
                            fChk = False
                            Exit For
                        Else
                            If item.DataDictionary(key) <> sourceGroup.DataDictionary(key) Then
                                fChk = False
                                Exit For
                            End If
                        End If
                    Next
                    If fChk Then
                        gp = item
                        Exit For
                    End If
                End If
            Next
        End If

        Return gp
    End Function

    ''' <summary>
    ''' Finds groups with no units, shows the first of them in change mode, and asks before removing
    ''' all of them. The keys are collected first so that no group is removed while Groups is being
    ''' enumerated.
    ''' </summary>
    Public Sub PerformGroupOptimization()
        If ActiveUnitDocument Is Nothing Then
            Exit Sub
        End If

        Dim rmList As New List(Of Integer)
        Dim gp As Group
        For Each gp In ActiveUnitDocument.Groups
            If gp.UnitList.Count = 0 Then
                rmList.Add(gp.Key)
            End If
        Next
        If rmList.Count > 0 Then
            ' Layout is suspended while the container switches mode and activates the first empty
            ' group, so the user sees that group before answering.
            Me.SuspendLayout()
            ContainerForm.SuspendLayout()
            ContainerForm.EditMode = EditModeKeys.設計内容の変更
            ' The group is looked up with the first collected key.
            ContainerForm.SetActiveGroup(ActiveUnitDocument.Groups(rmList.Item(0)))
            ContainerForm.ResumeLayout(True)
            Me.ResumeLayout(True)
            If MessageBox.Show("住戸が割り当てられていない設計内容が" & rmList.Count.ToString & _
                                "件存在しています。" & vbNewLine & "削除しますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Exit Sub
            End If


            Dim key As Integer
            For Each key In rmList
                ActiveUnitDocument.Groups.Remove(key)
            Next

            If TypeOf Me Is UnitSoundHeavyFloor Then
                'グループ最適化後、フロアーコンボがおかしくなる不具合補正 2016/11/17 このハンドラがないため、ここで強制的にグルーピングイベントを発生
                _activeUnitDocument.Grouping()
            ElseIf TypeOf Me Is UnitSoundLightFloor Then
                _activeUnitDocument.Grouping()
            End If

        End If
    End Sub
End Class
End Namespace
