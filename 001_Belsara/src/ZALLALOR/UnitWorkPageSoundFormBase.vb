' Provides a Windows Forms base page whose parameterized constructor makes sure the active
' document has a 住戸 work page container and takes that container's form. Its InitializeUnitForm
' lays out the shared frame around a derived class's work area, from top to bottom: a highlighted
' title bar, then a design-type row (label, hidden combo box, hidden prompt, previous and next
' buttons), then a bordered base panel that receives the derived panel docked to fill, and finally
' bottom-anchored remove, register and cancel buttons. SetButtonEnabled sets the buttons' enabled
' state from the combo box selection and the current edit mode, and most other overrides are empty
' hooks. EnvironmentColors, in the same namespace, holds three display colors and tracks whether
' they differ from a saved snapshot.
Imports Belsara.DocumentObjects


Namespace ZALLALOR
Partial Public Class UnitWorkPageSoundFormBase
    Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Created hidden at the same position as the type title label, so when shown it occupies that
    ''' label's spot.
    ''' </summary>
    Private _newGroupMessageLabel As Label = Nothing         'この設計内容が新設であることを表すメッセージ

    ''' <summary>
    ''' The design-type row: the label shows the type as text, and the combo box is created hidden
    ''' in the same slot; the previous and next buttons sit just past the combo box's right edge.
    ''' </summary>
    Private _typeTitleLabel As Label = Nothing
    Private _typeLabel As Label = Nothing
    Private _typeComboBox As ComboBox = Nothing
    Private _typeInputMessageLabel As Label = Nothing
    Private _previousTypeButton As Button = Nothing
    Private _nextTypeButton As Button = Nothing

    ''' <summary>
    ''' Created in InitializeUnitForm and anchored to the bottom edge, so they stay in place when
    ''' the form is resized.
    ''' </summary>
    Private _registButton As Button = Nothing
    Private _cancelButton As Button = Nothing
    Private _removeButton As Button = Nothing

    ''' <summary>
    ''' Raised in the parameterized constructor before InitializeComponent runs, and cleared only
    ''' when a derived class calls InitializeUnitForm.
    ''' </summary>
    Private _initializing As Boolean = False
    Private _editMode As EditModeKeys = EditModeKeys.None
    ''' <summary>
    ''' Kept from InitializeUnitForm; the header label shows it with one leading space.
    ''' </summary>
    Private _titleText As String = ""
    Private _initializeUnitFormCalled As Boolean = False              'InitializeUnitFormは一度しか呼ばれないようにするための制御用フラグ
    Private _groupComboBoxSelectedItemChangeEventCancel As Boolean = False      'グループコンボボックス選択変更をキャンセルするフラグ
    Private _eventFromContainerForm As Boolean = False        'ContainerFormでのEditModeChanging,EditModeChangedイベントによる呼び出しでEditModeChangedイベントを起動したときに使用
    Private _cancelStorePage As Boolean = False        'StorePage実行をキャンセルしたときに使用


    ''' <summary>
    ''' Designer constructor: it skips the root and container setup, so _containerForm is not
    ''' assigned on this path.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub


    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' The base constructor runs first, so _root is available for the container lookup below.
        MyBase.New(root, containerKeyValue)
        '
        '   この初期化コードは　UnitWorkPageFormBaseから継承したそれぞれの個別帳票クラスのコンストラクタ内で実行する必要がある
        '
        '-------ここから-------
        '住戸コンテナが無い場合追加する
        _initializing = True
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Adding the container when it is missing means the indexer lookup that follows always
        ' finds an entry. The form is always taken from the 住戸 container, whatever
        ' containerKeyValue was passed to the base.
        If _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.住戸) = False Then
            _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.住戸)
        End If
        _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住戸).ContainerForm
        '------ここまで-------
        '
    End Sub


    ''' <summary>
    ''' Pages at this level have no temporary group, so callers receive Nothing.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Group
        Return Nothing
    End Function


    ''' <summary>
    ''' Each control is positioned from the bounds of controls created before it, so the creation
    ''' order below is what makes the layout line up. Derived classes call this once with their own
    ''' work area panel.
    ''' </summary>
    Protected Overrides Sub InitializeUnitForm(ByVal titleText As String, ByVal workAreaPanel As Panel)
        ' The form itself does not scroll; scrolling belongs to the work area panel, whose
        ' AutoScroll ResetScroll toggles.
        Me.AutoScroll = False
        _initializeUnitFormCalled = True
        _initializing = False           'イニシャライズ完了
        _titleText = titleText
        Dim currentPoint As Point       '_titleTextを表示するためのLabelを作成
        _titleLabel = New Label
        With _titleLabel
            .AutoSize = False
            .Text = " " & _titleText
            .BackColor = SystemColors.Highlight
            .ForeColor = SystemColors.HighlightText
            .Location = New Point(0, 0)
            ' The width is taken from the client width at the moment of the call, and no Anchor is
            ' set, so the label keeps the default top-left anchoring.
            .Size = New Size(Me.ClientSize.Width, 21)
            .TextAlign = ContentAlignment.MiddleLeft
            .Name = "_displayItemHeaderLabelTitle"
            .Visible = True
        End With
        Me.Controls.Add(_titleLabel)
        ' Starts the next row at the left margin, two control margins below the title bar. With a
        ' title height of 21 and ControlMargin 5, the point is (10, 31).
        currentPoint = New Point _
            (ZALLALORConstants.FormMarginLeft, _titleLabel.Bottom + ZALLALORConstants.ControlMargin * 2)
        '設計タイプタイトルをを作成する
        _typeTitleLabel = New Label
        With _typeTitleLabel
            .AutoSize = True
            .Text = "設計タイプ:  "
            .Location = currentPoint
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(_typeTitleLabel)

        'この設計内容が新設であることを表すメッセージを作成する
        _newGroupMessageLabel = New Label
        With _newGroupMessageLabel
            .AutoSize = True
            .Text = "新しい設計内容を入力してください。"
            .Location = New Point _
                (_typeTitleLabel.Location.X, _typeTitleLabel.Location.Y)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = False
        End With

        Me.Controls.Add(_newGroupMessageLabel)

        '設計タイプを作成する
        _typeLabel = New Label
        With _typeLabel
            .AutoSize = True
            .Text = "-"
            .ForeColor = Color.Blue

            ' AutoSize is on, so the label's width follows its text; it starts one ControlMargin
            ' to the right of the title label.
            .Location = New Point(_typeTitleLabel.Right + ZALLALORConstants.ControlMargin, _typeTitleLabel.Top)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(_typeLabel)

        _typeComboBox = New ComboBox
        With _typeComboBox
            .DrawMode = System.Windows.Forms.DrawMode.Normal
            .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList


            ' Uses the same X as the type label and sits 3 pixels higher. Because it is created
            ' hidden, the label is what initially appears in this slot.
            .Location = New Point _
                (_typeTitleLabel.Right + ZALLALORConstants.ControlMargin, _typeTitleLabel.Top - 3)
            .Width = 74
            .ItemHeight = 24
            .MaxDropDownItems = 20
            .Visible = False
        End With
        Me.Controls.Add(_typeComboBox)

        'タイプ入力案内メッセージラベルを作成する
        _typeInputMessageLabel = New Label
        With _typeInputMessageLabel
            .AutoSize = True
            .Text = "設計タイプを選択してください。"

            ' Positioned from the combo box's right edge, so it depends on the fixed width of 74
            ' set just above.
            .Location = New Point _
                (_typeComboBox.Right + ZALLALORConstants.ControlMargin, _typeTitleLabel.Location.Y)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = False
        End With
        Me.Controls.Add(_typeInputMessageLabel)

        '設計タイプを選択するためのボタンを作成する  前へボタン
        _previousTypeButton = New Button
        With _previousTypeButton
            .Text = ""
            .Image = My.Resources.GoToPrevious
            .Size = New Size(23, 23)
            ' Anchored to the combo box's right edge even while the combo box is hidden, so the
            ' buttons keep their position whichever control is visible in the slot.
            .Location = New Point _
                (_typeComboBox.Right, _typeComboBox.Top - 1)
            .Visible = True
        End With
        Me.Controls.Add(_previousTypeButton)
        ' Both navigation buttons share this handler, so the handler has to tell them apart by
        ' sender.
        AddHandler _previousTypeButton.Click, AddressOf GroupNavigationButtonClickEvent  'イベントハンドラを追加する

        '設計タイプを選択するためのボタンを作成する  次へボタン
        _nextTypeButton = New Button
        With _nextTypeButton
            .Text = ""
            .Image = My.Resources.GoToNext
            .Size = New Size(23, 23)
            .Location = New Point _
                (_previousTypeButton.Right - 1, _previousTypeButton.Top)
            .Visible = True
        End With
        Me.Controls.Add(_nextTypeButton)
        AddHandler _nextTypeButton.Click, AddressOf GroupNavigationButtonClickEvent  'イベントハンドラを追加する

        'キャンセルボタンインスタンスを作成する
        _cancelButton = New Button
        With _cancelButton
            .Text = "キャンセル"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth, ZALLALORConstants.ImageButtonHeight)

            '右下に表示
            .Location = New Point _
                (Me.ClientSize.Width - _cancelButton.Width - ZALLALORConstants.FormMarginLeft, Me.ClientSize.Height - _cancelButton.Height - ZALLALORConstants.ControlMargin)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(_cancelButton)
        AddHandler _cancelButton.Click, AddressOf CancelButtonClickEvent

        '登録ボタンインスタンスを作成する
        _registButton = New Button
        With _registButton
            .Image = My.Resources.Save
            .ImageAlign = ContentAlignment.MiddleLeft
            .Text = "登録..."
            ' 140 pixels wide (90 + 50). It is placed one margin left of the cancel button, so
            ' with cancel at x 500 it lands at x 355.
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)
            '右下に表示
            .Location = New Point _
                (_cancelButton.Left - .Size.Width - ZALLALORConstants.ControlMargin, _cancelButton.Top)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(_registButton)
        AddHandler _registButton.Click, AddressOf RegistButtonClickEvent

        '設計内容削除ボタンを作成する
        _removeButton = New Button
        With _removeButton
            .Image = My.Resources.Delete
            .Text = "設計内容を削除..."
            .ImageAlign = ContentAlignment.MiddleLeft
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)

            '左下に表示
            .Location = New Point _
                (ZALLALORConstants.FormMarginLeft, _cancelButton.Top)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(_removeButton)
        AddHandler _removeButton.Click, AddressOf RemoveButtonClickEvent

        '作業領域のベースとなるパネルを作成する
        _baseWorkAreaPanel = New Panel
        ' Only the location is set here: directly below the type combo box, with one control
        ' margin between them.
        With _baseWorkAreaPanel
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New Point(0, _typeComboBox.Bottom + ZALLALORConstants.ControlMargin)
            .Visible = True
        End With
        Me.Controls.Add(_baseWorkAreaPanel)

        '継承先からのworkAreaPanelをベースパネルへSetする 継承先でworkAreaPanelのサイズ変更がされる可能性あり
        workAreaPanel.Parent = _baseWorkAreaPanel
        workAreaPanel.Dock = DockStyle.Fill
        'マウスがWorkAreaにエンターした時のイベントを追加してフォーカスを移動。
        _documentWorkAreaPanel = workAreaPanel
        ' Entering the work area with the mouse moves focus to the panel; see
        ' WorkAreaMouseEnterEvent.
        AddHandler _documentWorkAreaPanel.MouseEnter, AddressOf WorkAreaMouseEnterEvent

        ' Runs after every control, including the reparented work area, has been added to the
        ' form.
        InitializeInputControlsList(_documentWorkAreaPanel)
        InitializeTabIndex(Me)
        '
        '　ResetScroll は　InitializeUnitForm　を呼び出したクラスの最後で行う
        '
    End Sub

    ''' <summary>
    ''' CType throws if the sender is not a Panel; here the handler is attached only to the work
    ''' area panel.
    ''' </summary>
    Protected Overrides Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Panel).Focus()
    End Sub


    ''' <summary>
    ''' Returns the panel passed to InitializeUnitForm, or Nothing before that call.
    ''' </summary>
    Public Overridable ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _documentWorkAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' LoadData, SaveData and ErrorCheck are overridable hooks. The defaults do nothing, and
    ''' ErrorCheck returns True.
    ''' </summary>
    Public Overridable Sub LoadData()
    End Sub

    Public Overridable Sub SaveData()
    End Sub

    Public Overridable Function ErrorCheck() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Empty, so the cancel argument keeps whatever value the caller passed.
    ''' </summary>
    Protected Overrides Sub BeforeEditModeChange(ByVal newEditMode As EditModeKeys, Optional ByRef cancel As Boolean = False)
    End Sub

    Protected Overrides Sub AfterEditModeChange()
    End Sub
    
    ''' <summary>
    ''' Worked case: with 3 items, index 0 disables Previous and enables Next, while index 2 does
    ''' the reverse. A single item, or no selection, disables both buttons.
    ''' </summary>
    Protected Overrides Sub SetButtonEnabled()
        '設計タイプ移動ボタン制御
        '設計タイプが複数ある場合は、前後の設計タイプへ移動できる。
        If Me._typeComboBox.SelectedItem IsNot Nothing Then
            If Me._typeComboBox.SelectedIndex > 0 Then
                _previousTypeButton.Enabled = True
            Else
                _previousTypeButton.Enabled = False
            End If

            If Me._typeComboBox.SelectedIndex < (_typeComboBox.Items.Count - 1) Then
                _nextTypeButton.Enabled = True
            Else
                _nextTypeButton.Enabled = False
            End If
        Else
            _previousTypeButton.Enabled = False
            _nextTypeButton.Enabled = False
        End If

        'キャンセルボタン制御
        If Me.EditMode = EditModeKeys.設計内容の変更 Or Me.EditMode = EditModeKeys.設計内容の入力 Then
            _cancelButton.Enabled = True
        Else
            _cancelButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Turning AutoScroll off and back on makes the panel recompute its scroll area. Panels that
    ''' are not auto-scrolling are left alone.
    ''' </summary>
    Public Overrides Sub ResetScroll()
        MyBase.ResetScroll()
        If Not _documentWorkAreaPanel Is Nothing Then
            If _documentWorkAreaPanel.AutoScroll Then
                _documentWorkAreaPanel.AutoScroll = False
                _documentWorkAreaPanel.AutoScroll = True
            End If
        End If

    End Sub

    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ResetScroll()
    End Sub

    Public Overrides Sub RefreshPage()
        ' The base refresh runs first, then control values are saved, then the scroll area is
        ' recomputed.
        MyBase.RefreshPage()
        SaveControlValues()
        ResetScroll()
    End Sub

    Public Overrides Sub StorePage()
        MyBase.StorePage()
    End Sub

    Public Overrides Sub EditModeChanged(ByVal sender As Object, ByVal newMode As EditModeKeys)
        ' Only the edit mode is updated; no button state is recalculated here.
        EditMode = newMode
    End Sub


    Protected Overrides Function CreateDefaultSummary() As String
        Return ""
    End Function


    ''' <summary>
    ''' ResetTypeComboBox and the two dialog and room-selection handlers below are empty hooks for
    ''' derived classes.
    ''' </summary>
    Protected Overridable Sub ResetTypeComboBox()
    End Sub

    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
    End Sub
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
    End Sub
End Class

'環境設定定数格納用クラス
Public Class EnvironmentColors
    Public NonEditCellBack As Color
    Public HeaderLabelFore As Color
    Public HeaderLabelBack As Color
    ''' <summary>
    ''' Snapshot of the colors' ARGB text taken when Saved is set to True. It holds Nothing after
    ''' Saved is set to False.
    ''' </summary>
    Protected saveMemberTexts As String = Nothing

    ''' <summary>
    ''' Resets to the defaults and then takes the snapshot, so a new instance reports Saved as True.
    ''' </summary>
    Public Sub New()
        Call Reset()
        saveMemberTexts = GetMemberTexts()
    End Sub

    Public Sub Reset()
        NonEditCellBack = Color.LightCyan            '入力不可セルのバック色
        HeaderLabelFore = SystemColors.HighlightText   '見出しラベルのフォア色
        HeaderLabelBack = SystemColors.HotTrack       '見出しラベルのバック色
    End Sub

    Protected Function GetMemberTexts() As String
        ' Produces the three ARGB integers as decimal text, each followed by a newline, so any
        ' change to any one of the colors changes the string.
        Return NonEditCellBack.ToArgb.ToString & _
            Environment.NewLine & _
            HeaderLabelFore.ToArgb.ToString & _
            Environment.NewLine & _
            HeaderLabelBack.ToArgb.ToString & _
            Environment.NewLine
    End Function

    Public Property Saved() As Boolean
        Get
            ' GetMemberTexts never returns an empty string, so a snapshot of Nothing always
            ' compares unequal and the getter returns False until Saved is set to True again.
            If GetMemberTexts() <> saveMemberTexts Then
                Return False
            End If
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value Then
                saveMemberTexts = GetMemberTexts()
            Else
                saveMemberTexts = Nothing
            End If
        End Set
    End Property

    Public Function Clone() As EnvironmentColors
        ' Color is a structure, so the clone gets its own color values, and it carries the same
        ' snapshot text, so its Saved state starts out matching the source's.
        Return CType(Me.MemberwiseClone, EnvironmentColors)
    End Function

    ''' <summary>
    ''' Copies only the three colors and not the snapshot, so Saved turns False whenever the
    ''' imported colors differ from those last saved.
    ''' </summary>
    Public Sub Import(ByVal sourceColors As EnvironmentColors)
        NonEditCellBack = sourceColors.NonEditCellBack
        HeaderLabelFore = sourceColors.HeaderLabelFore
        HeaderLabelBack = sourceColors.HeaderLabelBack
    End Sub
End Class

End Namespace
