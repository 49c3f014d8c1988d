' Edits renewal design contents for dwelling units on a spreadsheet where each design content
' fills one block of rows, one row per layer, and heights are derived from entered levels and
' thicknesses. A Group stored in a row's Tag marks the top of a block. RefreshPlanContentsItems
' turns those tags into row ranges and merges, and RefreshGrouping gives the same display number
' to blocks with matching values and rebuilds the unit document's groups from them. SetData fills
' the sheet from the DocumentUnitRenewal key-value store and SaveData writes it back. The EditMode
' setter switches the page between the entry, modification and group-classification layouts.
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.BaseCollections

Namespace ZALLALOR
''' <summary>
''' Page form for the renewal contents. _inputGroups holds one Group per sheet block, and each
''' block's top row carries that Group in its Tag. In entry mode, _currentRow is the single free row
''' that takes new input, and the registration, removal and cancel handlers move rows between the
''' free and registered states.
''' </summary>
Public Class UnitRenewal
    Inherits ZALLALOR.UnitWorkPageFormBase

#Region "内部クラス、列挙体"
    ''' <summary>
    ''' Inclusive row span of one design content on the sheet. TopRow is the tagged row. For
    ''' example, a block of 3 layers starting at row 4 gives BottomRow 6, and the range checks in
    ''' ActivateFreeRow and RemoveButtonClickEvent compare rows against both ends.
    ''' </summary>
    Private Class PlanContentsItem
        Public TopRow As Integer = 0
        Public BottomRow As Integer = 0
        Public InputGroup As Belsara.DocumentObjects.Group = Nothing

        ''' <summary>
        ''' BottomRow is TopRow plus rowCount minus 1, so a single-layer block has BottomRow equal
        ''' to TopRow. With a rowCount of 0 it would end one row above TopRow, and no row would fall
        ''' inside it.
        ''' </summary>
        Public Sub New(ByVal row As Integer, ByVal rowCount As Integer, ByVal gp As Belsara.DocumentObjects.Group)
            TopRow = row
            BottomRow = TopRow + rowCount - 1
            InputGroup = gp
        End Sub
    End Class

    ''' <summary>
    ''' Sheet column indexes in display order. Unnumbered members follow on consecutively: 層No is 3,
    ''' 階高 is 5, the three lowest-part flags are 20 to 22, and 設計内容の要約 is 25. max repeats the last
    ''' column, so ranges from 0 to max cover every column. The loops over 最低部_部分_梁 To 最低部_部分_その他
    ''' and 層数 To 設計内容の要約 rely on this order staying unchanged.
    ''' </summary>
    Private Enum ColumnKeys
        None = -1
        グループ = 0
        住戸選択ボタン = 1
        設計タイプ = 2
        層No
        層数
        階高
        躯体天井高_対象住戸床レベル差
        躯体天井高_上階床レベル差
        躯体天井高_上階スラブ符号
        躯体天井高_上階床厚
        躯体天井高_設計値
        躯体天井高_低減値
        躯体天井高_表示値
        最低部_対象住戸床レベル差
        最低部_上階床レベル差
        最低部_上階梁スラブ符号
        最低部_上階梁成床厚
        最低部_内法高さ_設計値
        最低部_内法高さ_低減値
        最低部_内法高さ_表示値
        最低部_部分_梁
        最低部_部分_傾斜屋根
        最低部_部分_その他
        住戸専用部壁の有無
        住戸専用部柱の有無
        設計内容の要約
        max = 設計内容の要約
    End Enum
#End Region

#Region "フィールド"
    ''' <summary>
    ''' 計画内容の分類を格納するcollection
    ''' </summary>
    ''' <remarks></remarks>
    Private _planContentsItems As List(Of PlanContentsItem)

    Private _registButton As Button
    Private _cancelButton As Button
    Private _removeButton As Button
    Private _guideButton As Button
    Private _titleText As String
    Private _maxRows As Integer
    ''' <summary>
    ''' Row that takes new input in entry mode. ActivateFreeRow sets it to the first untagged row
    ''' outside every block, and the layer-count handler moves it to the edited row.
    ''' RegistButtonClickEvent, CancelButtonClickEvent and the decrease-value handlers all write to
    ''' this row.
    ''' </summary>
    Private _currentRow As Integer
    ''' <summary>
    ''' Raised while SetData fills the sheet and while the decrease value is pushed to every row.
    ''' ValueChanging and ValueChanged return at once while it is set, so programmatic writes
    ''' neither count as user edits nor trigger recalculation.
    ''' </summary>
    Private _pageInitializing As Boolean

    ''' <summary>
    ''' True while SetData writes a block's per-layer cells, so RefreshSummary and
    ''' InputDataEqualsChk return early. SetData lowers it before calling RefreshSummary once for
    ''' the block's top row.
    ''' </summary>
    Private _cancelRefreshSummary As Boolean

    ''' <summary>
    ''' 設計内容入力ガイドダイアログ
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _guideDialog As Belsara.DialogObjects.RenewalInputGuideDialog

    ''' <summary>
    ''' Groups that mirror the blocks on this sheet, one per loaded or registered design content.
    ''' They are kept apart from _activeUnitDocument.Groups, which RefreshGrouping rebuilds from
    ''' them. SaveData stores their count as the number of contents.
    ''' </summary>
    Private WithEvents _inputGroups As Belsara.DocumentObjects.GroupCollection
    ''' <summary>
    ''' String snapshot of the sheet taken by SaveControlValues. IsEdited compares a fresh snapshot
    ''' against it, so every call that should count as "unchanged" must be followed by
    ''' SaveControlValues.
    ''' </summary>
    Private _saveData As String

    ''' <summary>
    ''' Rooms chosen for the block being edited. ActivateFreeRow starts it empty, the unit selection
    ''' button fills it, and OnInitializeRoomSelection preselects these rooms when the confirmation
    ''' dialog opens.
    ''' </summary>
    Private _newGroupRoomList As List(Of DiagramRoom)

    ''' <summary>
    ''' Raised while CellNotify clears the sibling lowest-part flags, so the value changes this
    ''' causes are ignored by ValueChanging and ValueChanged.
    ''' </summary>
    Private _valueChangeEventCancel As Boolean

    ''' <summary>
    ''' セルのメモを表示するためのToolTip
    ''' </summary>
    ''' <remarks></remarks>
    Private _toolTip As ToolTip

    ''' <summary>
    ''' 前回マウスが一時停止したときのセルのポジション
    ''' </summary>
    ''' <remarks></remarks>
    Private _lastPosition As GrapeCity.Win.ElTabelleSheet.Position

    ''' <summary>
    ''' グルーピング変更された住戸グラフのリスト
    ''' </summary>
    Private _chgGrpList As List(Of Integer)

#End Region

#Region "プロパティ"
    Public ReadOnly Property InputGroups() As Belsara.DocumentObjects.GroupCollection
        Get
            Return _inputGroups
        End Get
    End Property

    Public Property GuideDialog() As Belsara.DialogObjects.RenewalInputGuideDialog
        Set(ByVal value As Belsara.DialogObjects.RenewalInputGuideDialog)
            _guideDialog = value
        End Set
        Get
            Return _guideDialog
        End Get
    End Property

    Public Overrides Property EditMode As EditModeKeys
        Get
            Return MyBase.EditMode
        End Get
        Set(ByVal value As EditModeKeys)
            ' A page just made (still without a mode) holds no rows yet: RefreshPage loads them.
            Dim hasRows As Boolean = MyBase.EditMode <> EditModeKeys.None
            MyBase.EditMode = value
            ' Entry mode reloads the sheet and prepares a free row with redraw suspended.
            ' Modification mode works on the rows already loaded and unlocks the registered
            ' blocks. Classification mode only refills the group combo box. Each branch then sets
            ' the labels, visibility and enabled state of the buttons for that mode.
            Select Case value
                Case EditModeKeys.設計内容の入力
                    _mainSheet.Redraw = False
                    ' The order matters. SetData writes the row tags and 層数 cells,
                    ' RefreshPlanContentsItems reads them into block ranges, RefreshGrouping
                    ' numbers those ranges, and ActivateFreeRow needs the ranges to find a row
                    ' outside every block.
                    SetData()
                    RefreshPlanContentsItems()
                    RefreshGrouping()
                    ActivateFreeRow()
                    _mainSheet.Redraw = True
                    ' The snapshot is taken after ActivateFreeRow, so its 入力中 marker and seeded
                    ' decrease values do not make IsEdited report a change.
                    SaveControlValues()
                    _mainSheet.Focus()
                    _modifyMessageLabel.Visible = False
                    _registButton.Text = "設計内容を登録..."
                    _registButton.Enabled = True
                    _removeButton.Enabled = False
                    _cancelButton.Enabled = True
                    _registButton.Visible = True
                    _cancelButton.Visible = True
                    _setGroupButton.Visible = False
                    If _containerForm IsNot Nothing Then
                        _containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                    End If
                Case EditModeKeys.設計内容の変更
                    ' The colon puts both calls under the single-line If, so ranges and grouping
                    ' are rebuilt only when the page already had a mode.
                    If hasRows Then RefreshPlanContentsItems() : RefreshGrouping()
                    ActivateRegisteredRow()
                    SaveControlValues()
                    _mainSheet.Focus()
                    _modifyMessageLabel.Visible = True
                    _registButton.Text = "変更内容を保存..."
                    _registButton.Enabled = True
                    _removeButton.Enabled = True
                    _cancelButton.Enabled = True
                    _registButton.Visible = True
                    _cancelButton.Visible = True
                    _setGroupButton.Visible = False
                    If _containerForm IsNot Nothing Then
                        _containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                        ' Clears the rooms highlighted in the group diagram, such as the ones
                        ' CellNotify adds after a unit selection in entry mode.
                        _containerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()
                    End If
                Case EditModeKeys.グループの分類
                    RefreshGroupComboBox()
                    _registButton.Enabled = False
                    _removeButton.Enabled = True
                    _removeButton.Text = "グループ割当を解除..."
                    _registButton.Visible = False
                    _cancelButton.Visible = False
                    _setGroupButton.Visible = True
                    If _containerForm IsNot Nothing Then
                        _containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
                    End If
            End Select

            AfterEditModeChange()

            ' In classification mode the work area starts below the group selector row; otherwise
            ' it starts directly under the title label. In both cases it extends down to
            ' ControlMargin above the cancel button, which stays anchored to the bottom edge.
            If value = EditModeKeys.グループの分類 Then
                _baseWorkAreaPanel.Location = New Point(0, _groupComboBox.Bottom + ZALLALORConstants.ControlMargin)
                _baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, _cancelButton.Top - _baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            Else
                _baseWorkAreaPanel.Location = New Point(0, _titleLabel.Bottom)
                _baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, _cancelButton.Top - _baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            End If

            ' The group selector, the navigation buttons and the summary box are shown only in
            ' classification mode. The container's group list is then refreshed to match the new
            ' mode.
            _groupTitleLabel.Visible = value = EditModeKeys.グループの分類
            _groupComboBox.Visible = value = EditModeKeys.グループの分類
            _nextGroupButton.Visible = value = EditModeKeys.グループの分類
            _previousGroupButton.Visible = value = EditModeKeys.グループの分類
            _summaryTitleLabel.Visible = value = EditModeKeys.グループの分類
            _summaryTextBox.Visible = value = EditModeKeys.グループの分類
            If _containerForm IsNot Nothing Then
                _containerForm.RefreshGroupList()
            End If
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Binds the page to the unit renewal document and creates the collections before
    ''' InitializeUnitForm builds the controls. It then tags the description panel and its four
    ''' check boxes with their group and item keys, which identify them when description state is
    ''' loaded and saved through _descriptionPanel.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ActiveUnitDocument = _root.ActiveDocument.UnitRenewal
        _displayItemKey = WorkPageKeys.住戸_更新対策
        _planContentsItems = New List(Of PlanContentsItem)
        ' The collection is created with _document as its owner. It holds only the sheet's blocks,
        ' while RefreshGrouping fills _activeUnitDocument.Groups.
        _inputGroups = New Belsara.DocumentObjects.GroupCollection(_document)
        _chgGrpList = New List(Of Integer)

        'ページの初期化
        InitializeUnitForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)
        AddHandler Me.Load, AddressOf UnitRenewal_Load
        AddHandler Me.Resize, AddressOf Form_Resize

        '記載図書
        _descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.矩計図
        _descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.構造図
        _descriptionCheckBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.計算書
        _descriptionCheckBox4.Tag = Belsara.DocumentObjects.DescriptionItemKeys.躯体天井高一覧表

        root.SetHelpTopic(Me, HelpTopicIDs.更新対策_住戸)
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' Builds the page frame in code: the title bar, the group selector row, the bottom buttons and
    ''' a bordered panel that hosts the designer's work area. Most locations are computed from the
    ''' control placed just before, so creation order matters and moving one control shifts the
    ''' controls laid out after it.
    ''' </summary>
    Protected Overrides Sub InitializeUnitForm(ByVal titleText As String, ByVal workAreaPanel As Panel)
        ' Initializing is cleared first so that Form_Resize may resize the title and panel while
        ' the layout settles.
        Initializing = False

        _titleText = titleText
        Dim tempControl As Control

        _titleLabel = New Label

        With _titleLabel
            .AutoSize = False
            .Text = " " & _titleText
            .BackColor = SystemColors.Highlight
            .ForeColor = SystemColors.HighlightText
            .Location = New Point(0, 0)
            .Size = New Size(Me.ClientSize.Width, 21)
            .TextAlign = ContentAlignment.MiddleLeft
            .Name = "_displayItemHeaderLabelTitle"
            .Visible = True
        End With
        Me.Controls.Add(_titleLabel)

        _groupTitleLabel = New Label
        'グループ設定のための設定追加
        With _groupTitleLabel
            .AutoSize = True
            .Text = "グループ:  "
            .Location = New Point(ZALLALORConstants.FormMarginLeft, _titleLabel.Bottom + ZALLALORConstants.ControlMargin * 2 + 3)
            .TextAlign = ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(_groupTitleLabel)

        _groupComboBox = New ComboBox
        With _groupComboBox
            .DrawMode = DrawMode.Normal
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Location = New Point(_groupTitleLabel.Right + ZALLALORConstants.ControlMargin, _groupTitleLabel.Top - 7)
            .Width = 74
            ' The last DrawMode assignment takes effect: OwnerDrawFixed makes
            ' GroupComboBox_DrawItem paint every item at a height of 18 pixels.
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownWidth = 350
            .ItemHeight = 18
            .MaxDropDownItems = 20
            .Visible = False
        End With
        Me.Controls.Add(_groupComboBox)
        AddHandler _groupComboBox.DrawItem, AddressOf GroupComboBox_DrawItem

        _previousGroupButton = New Button
        With _previousGroupButton
            .Text = ""
            .Image = My.Resources.GoToPrevious
            .Size = New Size(23, 23)
            .Location = New Point(_groupComboBox.Right, _groupComboBox.Top)
            .Visible = True
        End With
        Me.Controls.Add(_previousGroupButton)
        AddHandler _previousGroupButton.Click, AddressOf GroupNavigationButtonClickEvent

        _nextGroupButton = New Button
        With _nextGroupButton
            .Text = ""
            .Image = My.Resources.GoToNext
            .Size = New Size(23, 23)
            ' The next button starts one pixel left of the previous button's right edge, so the
            ' two share a border.
            .Location = New Point(_previousGroupButton.Right - 1, _previousGroupButton.Top)
            .Visible = True
        End With
        Me.Controls.Add(_nextGroupButton)
        AddHandler _nextGroupButton.Click, AddressOf GroupNavigationButtonClickEvent

        _summaryTitleLabel = New Label
        With _summaryTitleLabel
            .AutoSize = True
            .Text = "設計内容の要約:"
            .Location = New Point(_nextGroupButton.Right + ZALLALORConstants.ControlMargin, _groupTitleLabel.Top)
            .Visible = True
        End With
        Me.Controls.Add(_summaryTitleLabel)

        _summaryTextBox = New TextBox
        With _summaryTextBox
            .Text = ""
            .Location = New Point(_summaryTitleLabel.Right + ZALLALORConstants.ControlMargin, _summaryTitleLabel.Top - 3)
            ' The summary box stretches from its label to ControlMargin before the right edge, and
            ' the right anchor keeps it stretching when the form resizes.
            .Size = New Size(Me.ClientSize.Width - .Location.X - ZALLALORConstants.ControlMargin, _groupComboBox.Height)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_summaryTextBox)

        _cancelButton = New Button
        With _cancelButton
            .Text = "キャンセル"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth, ZALLALORConstants.ImageButtonHeight)
            ' Cancel sits at the bottom right. The register button is placed to its left, and the
            ' group-assign button takes the same right-aligned slot, since it is shown only when
            ' the other two are hidden.
            .Location = New Point(Me.ClientSize.Width - .Width - ZALLALORConstants.FormMarginLeft, Me.ClientSize.Height - .Height - ZALLALORConstants.ControlMargin)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_cancelButton)
        AddHandler _cancelButton.Click, AddressOf CancelButtonClickEvent

        _registButton = New Button
        With _registButton
            .Image = My.Resources.Save
            .ImageAlign = ContentAlignment.MiddleLeft
            .Text = "登録..."
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(_cancelButton.Left - .Size.Width - ZALLALORConstants.ControlMargin, _cancelButton.Top)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(_registButton)
        AddHandler _registButton.Click, AddressOf RegistButtonClickEvent

        _removeButton = New Button
        With _removeButton
            .Image = My.Resources.Delete
            .Text = "設計内容を削除..."
            .ImageAlign = ContentAlignment.MiddleLeft
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(ZALLALORConstants.FormMarginLeft, _cancelButton.Top)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(_removeButton)
        AddHandler _removeButton.Click, AddressOf RemoveButtonClickEvent

        _setGroupButton = New Button
        With _setGroupButton
            .Image = My.Resources.Diagram_Grouping
            .ImageAlign = ContentAlignment.MiddleLeft
            .Text = "選択したグループを住戸に割り当てる"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 150, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(Me.ClientSize.Width - .Width - ZALLALORConstants.FormMarginLeft, _cancelButton.Top)
            .Padding = New Padding(10, 0, 0, 0)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            .Visible = False
        End With
        Me.Controls.Add(_setGroupButton)
        AddHandler _setGroupButton.Click, AddressOf SetGroupButtonClickEvent

        _baseWorkAreaPanel = New Panel
        With _baseWorkAreaPanel
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New Point(0, _titleLabel.Bottom)
            .Visible = True
        End With
        Me.Controls.Add(_baseWorkAreaPanel)

        ' The designer's work area is moved into the bordered panel and docked to fill it.
        ' _workAreaPanel_Resize then sizes the sheet whenever the panel changes.
        workAreaPanel.Parent = _baseWorkAreaPanel
        workAreaPanel.Dock = DockStyle.Fill

        Me.DocumentWorkArea = workAreaPanel
        AddHandler Me.DocumentWorkArea.MouseEnter, AddressOf WorkAreaMouseEnterEvent
        AddHandler _baseWorkAreaPanel.Resize, AddressOf _workAreaPanel_Resize

        'コントロールを巡回してキー入力を制御するメソッドを設定する
        For Each tempControl In DocumentWorkArea.Controls
            ' Only direct children of the work area are visited: text boxes, combo boxes, check
            ' boxes, radio buttons and sheets join InputControls, except those whose names start
            ' with _description.
            If TypeOf tempControl Is TextBox Or _
                TypeOf tempControl Is ComboBox Or _
                TypeOf tempControl Is CheckBox Or _
                TypeOf tempControl Is RadioButton Or _
                TypeOf tempControl Is Sheet Then
                '説明のコントロールは除く
                If tempControl.Name.StartsWith("_description") = False Then
                    InputControls.Add(tempControl)
                End If
            End If
        Next
        Me.InitializeTabIndex(Me)
    End Sub


    ''' <summary>
    ''' Rebuilds _planContentsItems by walking the sheet from the top. A row with a Group tag starts
    ''' a block whose height is its 層数 text, and the walk then jumps past the whole block; an
    ''' untagged row is taken as a single loose row. Per-block columns are merged over each block
    ''' and its sides are drawn thick, while the same columns of loose rows are unmerged.
    ''' </summary>
    Private Sub RefreshPlanContentsItems()
        _planContentsItems.Clear()
        Dim rowIndex As Integer
        Dim beforeRedraw As Boolean
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        beforeRedraw = s.Redraw
        s.Redraw = False
        rowIndex = 0
        ' Every cell first gets thin borders and the group column is unmerged, so merges and thick
        ' edges from an earlier layout, for example before rows were inserted or removed, do not
        ' survive.
        s.SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, ColumnKeys.max, s.MaxRows - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Empty, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.All)
        s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, 0, ColumnKeys.グループ, s.MaxRows - 1))
        Dim gp As Belsara.DocumentObjects.Group
        Dim rowCount As Integer
        While rowIndex <= s.MaxRows - 1
            If s.Rows(rowIndex).Tag IsNot Nothing Then
                gp = CType(s.Rows(rowIndex).Tag, Belsara.DocumentObjects.Group)
                ' Tagged rows must carry a numeric, positive 層数 text. CInt throws on blank text,
                ' and a count of 0 would not advance rowIndex.
                rowCount = CInt(s(ColumnKeys.層数, rowIndex).Text)
                _planContentsItems.Add(New PlanContentsItem(rowIndex, rowCount, CType(s.Rows(rowIndex).Tag, Belsara.DocumentObjects.Group)))
                ' Example: tagged row 2 with 層数 3 merges rows 2 to 4 in the group, selection
                ' button, type, layer count, wall, column and summary columns. Per-layer columns
                ' such as 階高 keep one cell per layer.
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, rowIndex, ColumnKeys.グループ, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, rowIndex, ColumnKeys.住戸選択ボタン, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, rowIndex, ColumnKeys.設計タイプ, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層数, rowIndex, ColumnKeys.層数, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部壁の有無, rowIndex, ColumnKeys.住戸専用部壁の有無, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部柱の有無, rowIndex, ColumnKeys.住戸専用部柱の有無, rowIndex + rowCount - 1))
                s.Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, rowIndex, ColumnKeys.設計内容の要約, rowIndex + rowCount - 1))
                s.SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(0, rowIndex, ColumnKeys.max, rowIndex + rowCount - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thick), GrapeCity.Win.ElTabelleSheet.Borders.Left Or GrapeCity.Win.ElTabelleSheet.Borders.Right)
                rowIndex += rowCount
            Else
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, rowIndex, ColumnKeys.グループ, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, rowIndex, ColumnKeys.住戸選択ボタン, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, rowIndex, ColumnKeys.設計タイプ, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層数, rowIndex, ColumnKeys.層数, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部壁の有無, rowIndex, ColumnKeys.住戸専用部壁の有無, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部柱の有無, rowIndex, ColumnKeys.住戸専用部柱の有無, rowIndex))
                s.UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, rowIndex, ColumnKeys.設計内容の要約, rowIndex))
                rowIndex += 1
            End If
        End While
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Assigns display group numbers. Blocks are visited in sheet order; the first unvisited block
    ''' takes the next number, and every later block whose GetRowValue key is equal shares that
    ''' number and colour. Each number reuses or appends a group in _activeUnitDocument.Groups,
    ''' whose units become the union of the matching blocks' rooms, and surplus groups are trimmed
    ''' at the end. Example: keys A, B, A give the numbers 1, 2, 1 and two document groups.
    ''' </summary>
    Private Sub RefreshGrouping()
        Dim checkedIndexList As New List(Of PlanContentsItem)

        ' With no blocks, the document keeps no groups at all.
        If _planContentsItems.Count = 0 Then
            _activeUnitDocument.Groups.Clear()
            Exit Sub
        End If
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        Dim beforeRedraw As Boolean = s.Redraw

        s.Redraw = False
        Dim groupCount As Integer = 0
        For Each item As PlanContentsItem In _planContentsItems
            ' checkedIndexList holds every block already numbered, whether it led a number or
            ' matched one, so each block is numbered exactly once.
            If checkedIndexList.Contains(item) = False Then
                checkedIndexList.Add(item)
                Dim val As String = GetRowValue(item.TopRow)
                groupCount += 1
                s(ColumnKeys.グループ, item.TopRow).Text = groupCount.ToString
                ' The colour is looked up with the group number itself, so the configuration must
                ' supply an entry for every number this loop reaches. The text turns white when
                ' IsDark judges the colour dark.
                s(ColumnKeys.グループ, item.TopRow).BackColor = Me._root.AppConfig.GroupColorInformations.Item(groupCount).DisplayColor
                s(ColumnKeys.グループ, item.TopRow).ForeColor = If(ZALLALORConstants.IsDark(s(ColumnKeys.グループ, item.TopRow).BackColor) = True, Color.White, Color.Black)
                s(ColumnKeys.グループ, item.TopRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thick), GrapeCity.Win.ElTabelleSheet.Borders.All)
                s(ColumnKeys.グループ, item.TopRow).Enabled = True
                Dim gp As Belsara.DocumentObjects.Group = Nothing
                ' Document groups are reused by position: number n takes the existing group at
                ' index n-1, so the group objects survive regrouping while their units and summary
                ' are replaced. A group is appended and activated only when the numbering runs
                ' past the current count.
                If groupCount <= _activeUnitDocument.Groups.Count Then
                    gp = _activeUnitDocument.Groups.ItemAt(groupCount - 1)
                Else
                    gp = _activeUnitDocument.Groups.Add
                    gp.SetActiveStatus()
                End If

                ' The reused group's units are cleared first so rooms from an earlier grouping do
                ' not linger. Its summary comes from the block that leads this number.
                gp.UnitList.Clear()
                gp.Summary = item.InputGroup.Summary

                item.InputGroup.ArrangedGroupNumber = groupCount

                For Each rm As DiagramRoom In item.InputGroup.UnitList
                    If gp.UnitList.Contains(rm) = False Then
                        gp.UnitList.Add(rm)
                    End If
                Next

                '同一内容の設計を検索する
                For Each planItem As PlanContentsItem In _planContentsItems
                    If planItem IsNot item AndAlso _
                        checkedIndexList.Contains(planItem) = False AndAlso _
                        GetRowValue(planItem.TopRow) = val Then
                        s(ColumnKeys.グループ, planItem.TopRow).Text = groupCount.ToString
                        s(ColumnKeys.グループ, planItem.TopRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thick), GrapeCity.Win.ElTabelleSheet.Borders.All)
                        s(ColumnKeys.グループ, planItem.TopRow).BackColor = Me._root.AppConfig.GroupColorInformations.Item(groupCount).DisplayColor
                        s(ColumnKeys.グループ, planItem.TopRow).ForeColor = If(ZALLALORConstants.IsDark(s(ColumnKeys.グループ, planItem.TopRow).BackColor) = True, Color.White, Color.Black)
                        s(ColumnKeys.グループ, planItem.TopRow).Enabled = True
                        checkedIndexList.Add(planItem)
                        planItem.InputGroup.ArrangedGroupNumber = groupCount
                        For Each rm As DiagramRoom In planItem.InputGroup.UnitList
                            If gp.UnitList.Contains(rm) = False Then
                                gp.UnitList.Add(rm)
                            End If
                        Next
                    End If
                Next
            End If
        Next
        ' Groups left over from a previous run with more distinct contents are removed from the
        ' end, so the count equals the highest number assigned.
        Do While _activeUnitDocument.Groups.Count > groupCount
            _activeUnitDocument.Groups.RemoveAt(_activeUnitDocument.Groups.Count - 1)
        Loop
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Builds the comparison key that RefreshGrouping uses for the block starting at row. For each
    ''' layer it appends the displayed frame ceiling height, the four lowest-part fields and the
    ''' wall and column flags, all comma-separated. When the lowest part's displayed height is blank
    ''' or equals the ceiling value, four zeros replace it. Example: a single layer with ceiling
    ''' 2450, blank lowest part, wall set and column unset gives 2450,0,0,0,0,1,0.
    ''' </summary>
    Private Function GetRowValue(ByVal row As Integer) As String
        Dim val As String = ""
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        Dim rw, 層数 As Integer
        Dim isSkip As Boolean
        層数 = 1
        If s(ColumnKeys.層数, row).Text <> "" Then
            層数 = CInt(s(ColumnKeys.層数, row).Text)
        End If
        For rw = 0 To 層数 - 1
            ' Layers are joined with a single comma, so a two-layer key is simply two one-layer
            ' keys run together.
            If val <> "" Then
                val += ","
            End If
            '躯体天井高_表示値
            val += s(ColumnKeys.躯体天井高_表示値, row + rw).Text
            val += ","
            '最低部_内法高さ_表示値が空白または躯体天井高_表示値と同じ時は0とする
            isSkip = False
            If s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text = "" Then
                isSkip = True
            Else
                isSkip = s(ColumnKeys.躯体天井高_表示値, row + rw).Text = s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text
            End If
            If isSkip Then
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
            Else
                '最低部_内法高さ_表示値
                val += s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text
                val += ","
                '最低部_部分_梁
                val += CInt(s(ColumnKeys.最低部_部分_梁, row + rw).Value).ToString
                val += ","
                '最低部_部分_傾斜屋根
                val += CInt(s(ColumnKeys.最低部_部分_傾斜屋根, row + rw).Value).ToString
                val += ","
                '最低部_部分_その他
                val += CInt(s(ColumnKeys.最低部_部分_その他, row + rw).Value).ToString
            End If
            val += ","
            '住戸専用部壁の有無
            val += CInt(s(ColumnKeys.住戸専用部壁の有無, row + rw).Value).ToString
            val += ","
            '住戸専用部柱の有無
            val += CInt(s(ColumnKeys.住戸専用部柱の有無, row + rw).Value).ToString
        Next
        s = Nothing
        Return val
    End Function

    ''' <summary>
    ''' Walks the layers the same way as GetRowValue. In the skip case, however, it writes six zeros
    ''' and leaves out the wall and column flags, which are appended only when the lowest part is
    ''' not skipped. Its keys are therefore laid out differently from GetRowValue's and cannot be
    ''' compared with them.
    ''' </summary>
    Private Function GetRowValue_Bug(ByVal row As Integer) As String
        Dim val As String = ""
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        Dim rw, 層数 As Integer
        Dim isSkip As Boolean
        層数 = 1
        If s(ColumnKeys.層数, row).Text <> "" Then
            層数 = CInt(s(ColumnKeys.層数, row).Text)
        End If
        For rw = 0 To 層数 - 1
            If val <> "" Then
                val += ","
            End If
            '躯体天井高_表示値
            val += s(ColumnKeys.躯体天井高_表示値, row + rw).Text
            val += ","
            '最低部_内法高さ_表示値が空白または躯体天井高_表示値と同じ時は0とする
            isSkip = False
            If s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text = "" Then
                isSkip = True
            Else
                isSkip = s(ColumnKeys.躯体天井高_表示値, row + rw).Text = s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text
            End If
            If isSkip Then
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
                val += ","
                val += "0"
            Else
                '最低部_内法高さ_表示値
                val += s(ColumnKeys.最低部_内法高さ_表示値, row + rw).Text
                val += ","
                '最低部_部分_梁
                val += CInt(s(ColumnKeys.最低部_部分_梁, row + rw).Value).ToString
                val += ","
                '最低部_部分_傾斜屋根
                val += CInt(s(ColumnKeys.最低部_部分_傾斜屋根, row + rw).Value).ToString
                val += ","
                '最低部_部分_その他
                val += CInt(s(ColumnKeys.最低部_部分_その他, row + rw).Value).ToString
                val += ","
                '住戸専用部壁の有無
                val += CInt(s(ColumnKeys.住戸専用部壁の有無, row + rw).Value).ToString
                val += ","
                '住戸専用部柱の有無
                val += CInt(s(ColumnKeys.住戸専用部柱の有無, row + rw).Value).ToString
            End If
        Next
        s = Nothing
        Return val
    End Function


    ''' <summary>
    ''' Rewrites the summary cell of row from that row's own cells, joined by comma and space: the
    ''' displayed ceiling height, the displayed lowest-part height, then 梁, 傾斜屋根, その他, 壁有 and 柱有 for
    ''' each flag that is set. For the cell at the active position it reads s.ActiveCell instead of
    ''' indexing the sheet. Example: ceiling 2450, lowest 2200, beam and wall set gives 2450, 2200,
    ''' 梁, 壁有.
    ''' </summary>
    Private Sub RefreshSummary(ByVal row As Integer)
        ' Skipped while SetData is still writing a block; SetData calls it once the block is
        ' complete.
        If _cancelRefreshSummary Then Exit Sub
        Dim displayText As String
        Dim c As GrapeCity.Win.ElTabelleSheet.Cell = Nothing
        Dim isEquals As Boolean
        Dim val As String
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        Dim beforeRedraw As Boolean = s.Redraw
        s.Redraw = False
        val = ""
        c = Nothing
        If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.躯体天井高_表示値 Then
            c = s.ActiveCell
        Else
            c = s(ColumnKeys.躯体天井高_表示値, row)
        End If
        If c.Text.Length > 0 Then
            val += c.Text
        End If
        displayText = c.Text
        If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.最低部_内法高さ_表示値 Then
            c = s.ActiveCell
        Else
            c = s(ColumnKeys.最低部_内法高さ_表示値, row)
        End If
        isEquals = (displayText = c.Text)
        isEquals = False
        If isEquals = False Then
            If c.Text.Length > 0 Then
                If val.Length > 0 Then
                    val += ", "
                End If
                val += c.Text
            End If
            If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.最低部_部分_梁 Then
                c = s.ActiveCell
            Else
                c = s(ColumnKeys.最低部_部分_梁, row)
            End If
            ' A flag counts only when its Value is present and converts to a nonzero integer, so
            ' an untouched check box adds nothing.
            If c.Value IsNot Nothing AndAlso CInt(c.Value) <> 0 Then
                If val.Length > 0 Then
                    val += ", "
                End If
                val += "梁"
            End If
            If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.最低部_部分_傾斜屋根 Then
                c = s.ActiveCell
            Else
                c = s(ColumnKeys.最低部_部分_傾斜屋根, row)
            End If
            If c.Value IsNot Nothing AndAlso CInt(c.Value) <> 0 Then
                If val.Length > 0 Then
                    val += ", "
                End If
                val += "傾斜屋根"
            End If
            If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.最低部_部分_その他 Then
                c = s.ActiveCell
            Else
                c = s(ColumnKeys.最低部_部分_その他, row)
            End If
            If c.Value IsNot Nothing AndAlso CInt(c.Value) <> 0 Then
                If val.Length > 0 Then
                    val += ", "
                End If
                val += "その他"
            End If
        End If
        If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.住戸専用部壁の有無 Then
            c = s.ActiveCell
        Else
            c = s(ColumnKeys.住戸専用部壁の有無, row)
        End If
        If c.Value IsNot Nothing AndAlso CInt(c.Value) <> 0 Then
            If val.Length > 0 Then
                val += ", "
            End If
            val += "壁有"
        End If
        If s.ActivePosition.Row = row And s.ActivePosition.Column = ColumnKeys.住戸専用部柱の有無 Then
            c = s.ActiveCell
        Else
            c = s(ColumnKeys.住戸専用部柱の有無, row)
        End If
        If c.Value IsNot Nothing AndAlso CInt(c.Value) <> 0 Then
            If val.Length > 0 Then
                val += ", "
            End If
            val += "柱有"
        End If
        s(ColumnKeys.設計内容の要約, row).Text = val
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Locks every column except the group column, then chooses the first untagged row that lies
    ''' outside every block as _currentRow and disables the group cell of the other untagged rows.
    ''' The chosen row is unlocked with SetCellLock, marked 入力中, seeded with the decrease value and
    ''' a layer count of 1, and activated at its unit selection button. The sheet must contain at
    ''' least one free row.
    ''' </summary>
    Private Sub ActivateFreeRow()
        Dim freezeColumns As Integer
        Dim beforeRedraw As Boolean
        Dim decreaseValue As Integer
        Dim row As Integer
        Dim isFree As Boolean
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        beforeRedraw = s.Redraw
        s.Redraw = False
        s.SetCellInfo(New Range(ColumnKeys.住戸選択ボタン, 0, ColumnKeys.max, s.Rows.Count - 1), CellInfo.Enabled, False)
        _currentRow = -1
        For row = 0 To s.Rows.Count - 1
            ' Inner rows of a block carry no tag, so the range check against _planContentsItems is
            ' needed to tell them apart from truly free rows.
            If s.Rows(row).Tag Is Nothing Then
                isFree = True
                For Each item As PlanContentsItem In _planContentsItems
                    If row >= item.TopRow And row <= item.BottomRow Then
                        isFree = False
                    End If
                Next
                If isFree And _currentRow = -1 Then
                    _currentRow = row
                Else
                    s(ColumnKeys.グループ, row).Enabled = False
                End If
            End If
        Next
        SetCellLock(_currentRow, -1)
        s(ColumnKeys.グループ, _currentRow).Text = "入力中"
        s(ColumnKeys.グループ, _currentRow).SetBorder(New BorderLine(s.GridLine.Color, BorderLineStyle.Thick), Borders.All)
        s(ColumnKeys.グループ, _currentRow).BackColor = SystemColors.ControlDarkDark
        s(ColumnKeys.グループ, _currentRow).ForeColor = Color.White
        s(ColumnKeys.グループ, _currentRow).Enabled = True
        decreaseValue = 0
        ' TryParse leaves 0 for blank or non-numeric text, and 0 leaves the decrease cells
        ' untouched.
        Integer.TryParse(_decreaseValueTextBox.Text, decreaseValue)
        If decreaseValue <> 0 Then
            s(ColumnKeys.躯体天井高_低減値, _currentRow).Value = decreaseValue
            s(ColumnKeys.最低部_内法高さ_低減値, _currentRow).Value = decreaseValue
        End If
        s(ColumnKeys.層数, _currentRow).Text = "1"
        _newGroupRoomList = New List(Of DiagramRoom)
        ' FreezeColumns is set to 0 while the active position moves and is then restored to its
        ' previous count.
        freezeColumns = s.FreezeColumns
        s.FreezeColumns = 0
        s.ActivePosition = New Position(ColumnKeys.住戸選択ボタン, _currentRow)
        s.FreezeColumns = freezeColumns
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Unlocks rows row through bottomRow (a bottomRow of -1 means row alone) from the selection
    ''' button to the column flag, then disables the columns the code fills itself: type, layer
    ''' number, layer count, both design values, both display values and the summary. This leaves
    ''' the selection button, floor height, level differences, slab codes, thicknesses, decrease
    ''' values and flags editable.
    ''' </summary>
    Private Sub SetCellLock(ByVal row As Integer, Optional ByVal bottomRow As Integer = -1)
        If bottomRow = -1 Then
            bottomRow = row
        End If
        Dim beforeRedraw As Boolean
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        beforeRedraw = s.Redraw
        s.Redraw = False
        s.SetCellInfo(New Range(ColumnKeys.住戸選択ボタン, row, ColumnKeys.住戸専用部柱の有無, bottomRow), CellInfo.Enabled, True)
        s.SetCellInfo(New Range(ColumnKeys.設計タイプ, row, ColumnKeys.設計タイプ, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.層No, row, ColumnKeys.層No, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.層数, row, ColumnKeys.層数, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.設計タイプ, row, ColumnKeys.設計タイプ, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.躯体天井高_設計値, row, ColumnKeys.躯体天井高_設計値, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.躯体天井高_表示値, row, ColumnKeys.躯体天井高_表示値, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.最低部_内法高さ_設計値, row, ColumnKeys.最低部_内法高さ_設計値, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.最低部_内法高さ_表示値, row, ColumnKeys.最低部_内法高さ_表示値, bottomRow), CellInfo.Enabled, False)
        s.SetCellInfo(New Range(ColumnKeys.設計内容の要約, row, ColumnKeys.設計内容の要約, bottomRow), CellInfo.Enabled, False)
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Prepares modification mode. Each registered block is unlocked with SetCellLock, and every
    ''' row below the last block is cleared, disabled and given plain colours and thin borders, with
    ''' a thick left edge on the first row below. The active cell moves to the floor height of the
    ''' first block. With no blocks, nothing is cleared and the active position stays where it was.
    ''' </summary>
    Private Sub ActivateRegisteredRow()
        Dim lastRow As Integer
        Dim beforeRedraw As Boolean
        Dim firstRow As Integer
        Dim clearRange As Range
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        beforeRedraw = s.Redraw
        s.Redraw = False
        firstRow = -1
        lastRow = -1
        For Each item As PlanContentsItem In _planContentsItems
            If firstRow = -1 Then
                firstRow = item.TopRow
            End If
            SetCellLock(item.TopRow, item.BottomRow)
            If item.BottomRow > lastRow Then
                lastRow = item.BottomRow
            End If
        Next
        If lastRow <> -1 Then
            clearRange = New Range(0, lastRow + 1, ColumnKeys.max, s.MaxRows - 1)
            s.Clear(clearRange, CType(1, DataTransferMode))
            s.SetCellInfo(clearRange, CellInfo.Enabled, False)
            s.SetCellInfo(clearRange, CellInfo.BackColor, Color.Empty)
            s.SetCellInfo(clearRange, CellInfo.ForeColor, Color.Black)
            s.SetBorder(clearRange, New BorderLine(Color.Empty, BorderLineStyle.Thin), Borders.All)
            s.SetBorder(New Range(0, lastRow + 1, ColumnKeys.max, lastRow + 1), New BorderLine(Color.Black, BorderLineStyle.Thick), Borders.Left)
        End If
        If firstRow <> -1 Then
            s.ActivePosition = New Position(ColumnKeys.階高, firstRow)
        End If
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub

    ''' <summary>
    ''' Fills the selector with the page's _inputGroups, one entry per block, rather than the
    ''' document's numbered groups. GroupComboBox_DrawItem paints each entry.
    ''' </summary>
    Public Overrides Sub RefreshGroupComboBox()
        With _groupComboBox.Items
            .Clear()
            For Each gp As Belsara.DocumentObjects.Group In InputGroups
                .Add(gp)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns True and activates the ceiling cell of the first target row whose displayed
    ''' lowest-part height is greater than its displayed frame ceiling height. Both texts must be
    ''' numeric and are compared as Decimal: for example, a ceiling of 2400 with a lowest part of
    ''' 2450 returns True. In entry mode only rows with an enabled selection button are targets; in
    ''' modification mode every row is.
    ''' </summary>
    Private Function InputDataChk() As Boolean
        Dim result As Boolean = False
        Dim row As Integer
        Dim isTarget As Boolean
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        For row = 0 To s.MaxRows - 1
            ' The scan stops at the first row whose group cell text is empty.
            If s(ColumnKeys.グループ, row).Text.Length <= 0 Then
                Exit For
            End If
            isTarget = False
            Select Case ContainerForm.EditMode
                Case EditModeKeys.設計内容の入力
                    isTarget = s(ColumnKeys.住戸選択ボタン, row).Enabled
                Case EditModeKeys.設計内容の変更
                    isTarget = True
            End Select
            If isTarget AndAlso _
                IsNumeric(s(ColumnKeys.躯体天井高_表示値, row).Text) AndAlso _
                IsNumeric(s(ColumnKeys.最低部_内法高さ_表示値, row).Text) AndAlso _
                CDec(s(ColumnKeys.躯体天井高_表示値, row).Text) < CDec(s(ColumnKeys.最低部_内法高さ_表示値, row).Text) Then
                result = True
                s.ActivePosition = New Position(ColumnKeys.躯体天井高_表示値, row)
                Exit For
            End If
        Next
        s = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Runs the same scan as InputDataChk but looks for equal displayed heights. It skips rows with
    ''' an empty group cell instead of stopping there and leaves the active cell alone, because the
    ''' caller only warns. It returns False at once while summaries are suppressed.
    ''' </summary>
    Private Function InputDataEqualsChk() As Boolean
        If _cancelRefreshSummary Then Exit Function
        Dim result As Boolean = False
        Dim row As Integer
        Dim isTarget As Boolean
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        For row = 0 To s.MaxRows - 1
            If s(ColumnKeys.グループ, row).Text.Length > 0 Then
                isTarget = False
                Select Case ContainerForm.EditMode
                    Case EditModeKeys.設計内容の入力
                        isTarget = s(ColumnKeys.住戸選択ボタン, row).Enabled
                    Case EditModeKeys.設計内容の変更
                        isTarget = True
                End Select
                If isTarget AndAlso _
                    IsNumeric(s(ColumnKeys.躯体天井高_表示値, row).Text) AndAlso _
                    IsNumeric(s(ColumnKeys.最低部_内法高さ_表示値, row).Text) AndAlso _
                    CDec(s(ColumnKeys.躯体天井高_表示値, row).Text) = CDec(s(ColumnKeys.最低部_内法高さ_表示値, row).Text) Then
                    result = True
                    Exit For
                End If
            End If
        Next
        s = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Returns True and activates the 梁 cell of the first target row that has a numeric displayed
    ''' lowest-part height but none of the three part flags set. CBool treats an unset flag as
    ''' False. Row selection and the early stop match InputDataChk.
    ''' </summary>
    Private Function MaxLowPartsCheack() As Boolean
        Dim result As Boolean = False
        Dim row As Integer
        Dim isTarget As Boolean
        Dim col As Integer
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        For row = 0 To s.MaxRows - 1
            If s(ColumnKeys.グループ, row).Text.Length <= 0 Then
                Exit For
            End If
            isTarget = False
            Select Case ContainerForm.EditMode
                Case EditModeKeys.設計内容の入力
                    isTarget = s(ColumnKeys.住戸選択ボタン, row).Enabled
                Case EditModeKeys.設計内容の変更
                    isTarget = True
            End Select
            If isTarget AndAlso IsNumeric(s(ColumnKeys.最低部_内法高さ_表示値, row).Text) Then
                result = True
                For col = ColumnKeys.最低部_部分_梁 To ColumnKeys.最低部_部分_その他
                    If CBool(s(col, row).Value) Then
                        result = False
                        Exit For
                    End If
                Next
                If result Then
                    s.ActivePosition = New Position(ColumnKeys.最低部_部分_梁, row)
                    Exit For
                End If
            End If
        Next
        s = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Asks for a modify reason only when the document has a receipt number and the page is in
    ''' modification mode. If the dialog is not confirmed it returns False and _chgGrpList is kept.
    ''' Otherwise the chosen reason and text are appended to every document group whose Number
    ''' appears in _chgGrpList, and the list is emptied. In all other cases it returns True without
    ''' prompting.
    ''' </summary>
    Private Function ModiFyReasonInput() As Boolean
        Dim reason As Belsara.DocumentObjects.GroupModifyReasonKeys = Belsara.DocumentObjects.GroupModifyReasonKeys.None
        Dim otherText As String = ""
        If _document.Properties.ReceiptNumber.Length > 0 AndAlso EditMode = EditModeKeys.設計内容の変更 Then
            Dim dlg As New GroupModifyReasonDialog
            dlg.ModifyReason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
            dlg.OtherText = ""
            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                reason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
                otherText = ""
                dlg.Dispose()
                Return False
            End If
            reason = dlg.ModifyReason
            otherText = dlg.OtherText
            dlg.Dispose()
            dlg = Nothing
            If _chgGrpList.Count > 0 Then
                For Each planNumber As Integer In _chgGrpList
                    For Each gp As Belsara.DocumentObjects.Group In _document.UnitRenewal.Groups
                        If gp.Number = planNumber Then
                            Dim modifyReason As Belsara.DocumentObjects.GroupModifyReason = gp.ModifyReasons.Add
                            modifyReason.ModifyReason = reason
                            modifyReason.OtherText = otherText
                        End If
                    Next
                Next
            End If
            _chgGrpList.Clear()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Removes each tagged row whose Group has no units. After a removal the same index is checked
    ''' again, because the following rows move up; otherwise the walk moves on to the next row.
    ''' </summary>
    Private Sub RemoveEmptyRows()
        Dim row As Integer
        Dim gp As Belsara.DocumentObjects.Group
        Try
            Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
            s.Redraw = False
            row = 0
            Do
                If _mainSheet.Rows(row).Tag IsNot Nothing AndAlso TypeOf _mainSheet.Rows(row).Tag Is Belsara.DocumentObjects.Group Then
                    gp = CType(_mainSheet.Rows(row).Tag, Belsara.DocumentObjects.Group)
                    If gp.UnitList.Count = 0 Then
                        s.RemoveRow(row)
                    Else
                        row += 1
                    End If
                Else
                    row += 1
                End If
            Loop While row <= s.MaxRows - 1
            s.Redraw = True
            s = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The guide dialog is created on first use and shown modeless over the parent.
    ''' _guideDialog_FormClose disposes it and resets the field, so the next click builds a new one.
    ''' </summary>
    Public Sub GuideButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If _guideDialog Is Nothing Then
            _guideDialog = New Belsara.DialogObjects.RenewalInputGuideDialog(_root)
        End If
        If Not _guideDialog.Visible Then
            _guideDialog.Show(Me.Parent)
        End If
    End Sub

    ''' <summary>
    ''' Opens the example PDF found in the application's startup folder through the shell. On
    ''' failure it resets the active form's cursor and reports the path together with the exception
    ''' message.
    ''' </summary>
    Public Sub ExampleButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim filePath As String = System.IO.Path.Combine(Application.StartupPath, "躯体天井高（記入例）.pdf")
        Try
            Belsara.Utilitys.FileTools.OpenWithShell(filePath)
        Catch ex As Exception
            If Form.ActiveForm IsNot Nothing Then
                Form.ActiveForm.Cursor = Cursors.Default
            End If
            Dim msg As String
            msg = "'" & filePath & "' を開くことができませんでした。" & Environment.NewLine & Environment.NewLine & ex.Message
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the sheet from the document's key-value data. It clears cells, borders, merges and
    ''' row tags, restores the decrease value, and lays out each stored content as a block at the
    ''' next free row. For each content it creates a Group in _inputGroups, tags the block's top
    ''' row, resolves the stored room keys, fills the per-layer inputs, recalculates heights and
    ''' writes the summary. Contents with a stored layer count of 0 or less take no rows.
    ''' </summary>
    Protected Sub SetData()
        _pageInitializing = True
        ' _inputGroups is emptied even when there is no document, so groups from a previous load
        ' never outlive the sheet they described.
        _inputGroups.Clear()
        If ActiveUnitDocument IsNot Nothing Then
            Dim clearRange As Range
            Dim beforeRedraw As Boolean
            Dim row As Integer
            Dim decreaseValue As String
            Dim planCount, sheetRow, planIndex, layerCount As Integer
            Dim gp As Belsara.DocumentObjects.Group
            Dim roomKeys() As String
            Dim roomKeyText As String
            Dim keyIndex, roomKey, layerIndex, restRow As Integer
            Dim doc As Belsara.DocumentObjects.DocumentUnitRenewal = CType(ActiveUnitDocument, Belsara.DocumentObjects.DocumentUnitRenewal)
            beforeRedraw = _mainSheet.Redraw
            _mainSheet.Redraw = False
            clearRange = New Range(0, 0, ColumnKeys.max, _mainSheet.Rows.Count - 1)
            _mainSheet.Clear(clearRange, CType(1, DataTransferMode))
            _mainSheet.SetBorder(clearRange, New BorderLine(Color.Empty, BorderLineStyle.Thin), Borders.All)
            _mainSheet.UnMerge(clearRange)
            For row = 0 To _mainSheet.MaxRows - 1
                _mainSheet.Rows(row).Tag = Nothing
            Next
            decreaseValue = ""
            ' The decrease value comes from the document, or from the configured default when the
            ' document has none. Tag keeps the loaded text so _decreaseValueTextBox_Validated can
            ' tell whether the user changed it.
            If doc.TryGetValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.低減値, decreaseValue) Then
                _decreaseValueTextBox.Text = decreaseValue
            Else
                _decreaseValueTextBox.Text = _root.AppConfig.DefaultRenewalDecreaseValue
            End If
            _decreaseValueTextBox.Tag = _decreaseValueTextBox.Text
            sheetRow = 0
            planCount = doc.GetIntValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数)
            For planIndex = 0 To planCount - 1
                layerCount = doc.GetIntValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.層数, 0))
                If layerCount > 0 Then
                    ' The sheet grows when a block would run past its last row. Example: with
                    ' MaxRows 10, sheetRow 8 and layerCount 3, the block ends at 10, which is past
                    ' 9, so MaxRows becomes 11.
                    If sheetRow + layerCount - 1 > _mainSheet.MaxRows - 1 Then
                        _mainSheet.MaxRows = sheetRow + layerCount
                    End If
                    _mainSheet(ColumnKeys.層数, sheetRow).Text = layerCount.ToString
                    _mainSheet(ColumnKeys.層数, sheetRow).Value = layerCount.ToString
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.設計タイプ, sheetRow, ColumnKeys.層No, sheetRow), CellInfo.Enabled, False)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.設計タイプ, sheetRow, ColumnKeys.層数, sheetRow), CellInfo.Enabled, False)
                    ' The whole block is enabled from 階高 to the summary, and the computed columns
                    ' are then disabled again. The selection button is left disabled here;
                    ' ActivateRegisteredRow unlocks it later through SetCellLock.
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.階高, sheetRow, ColumnKeys.設計内容の要約, sheetRow + layerCount - 1), CellInfo.Enabled, True)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.躯体天井高_設計値, sheetRow, ColumnKeys.躯体天井高_設計値, sheetRow + layerCount - 1), CellInfo.Enabled, False)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.躯体天井高_表示値, sheetRow, ColumnKeys.躯体天井高_表示値, sheetRow + layerCount - 1), CellInfo.Enabled, False)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.最低部_内法高さ_設計値, sheetRow, ColumnKeys.最低部_内法高さ_設計値, sheetRow + layerCount - 1), CellInfo.Enabled, False)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.最低部_内法高さ_表示値, sheetRow, ColumnKeys.最低部_内法高さ_表示値, sheetRow + layerCount - 1), CellInfo.Enabled, False)
                    _mainSheet.SetCellInfo(New Range(ColumnKeys.設計内容の要約, sheetRow, ColumnKeys.設計内容の要約, sheetRow + layerCount - 1), CellInfo.Enabled, False)
                    gp = _inputGroups.Add
                    _mainSheet.Rows(sheetRow).Tag = gp
                    ' The group's Tag keeps the group number stored for this content, as text.
                    gp.Tag = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最終グループ番号, 0)).ToString
                    roomKeyText = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸Key, 0))
                    ' Room keys are stored as comma-separated integers. Keys that do not parse or
                    ' are missing from DiagramRoot.Rooms are dropped: for example, 12,x,40 with
                    ' only room 12 present yields one room.
                    roomKeys = roomKeyText.Split(","c)
                    For keyIndex = 0 To roomKeys.Count - 1
                        roomKey = 0
                        If Integer.TryParse(roomKeys(keyIndex), roomKey) AndAlso _root.ActiveDocument.DiagramRoot.Rooms.Contains(roomKey) Then
                            gp.UnitList.Add(_root.ActiveDocument.DiagramRoot.Rooms(roomKey))
                        End If
                    Next
                    _mainSheet(ColumnKeys.設計タイプ, sheetRow).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.タイプ名, 0)).ToString
                    gp.Summary = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容の要約, 0)).ToString
                    _mainSheet(ColumnKeys.設計内容の要約, sheetRow).Text = gp.Summary
                    _cancelRefreshSummary = True
                    For layerIndex = 0 To layerCount - 1
                        If layerCount > 1 Then
                            _mainSheet(ColumnKeys.層No, sheetRow + layerIndex).Text = (layerIndex + 1).ToString
                        Else
                            _mainSheet(ColumnKeys.層No, sheetRow + layerIndex).Text = "-"
                        End If
                        ' Floor height is read from the 設計内容数 key with a layer index, the same key
                        ' SaveData writes it to. Without a layer index the same key holds the
                        ' content count read above, so both methods must be changed together.
                        _mainSheet(ColumnKeys.階高, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数, layerIndex))
                        _mainSheet(ColumnKeys.躯体天井高_対象住戸床レベル差, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差, layerIndex))
                        _mainSheet(ColumnKeys.躯体天井高_上階床レベル差, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階床レベル差, layerIndex))
                        _mainSheet(ColumnKeys.躯体天井高_上階スラブ符号, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, layerIndex))
                        _mainSheet(ColumnKeys.躯体天井高_上階床厚, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階床厚, layerIndex))
                        ' The ceiling design value is read from the 低減値 key with a layer index,
                        ' matching SaveData. Recalc below recomputes it from the inputs whenever
                        ' the floor height is nonzero.
                        _mainSheet(ColumnKeys.躯体天井高_設計値, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.低減値, layerIndex))
                        _mainSheet(ColumnKeys.躯体天井高_低減値, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_低減値, layerIndex))
                        _mainSheet(ColumnKeys.最低部_対象住戸床レベル差, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差, layerIndex))
                        _mainSheet(ColumnKeys.最低部_上階床レベル差, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階床レベル差, layerIndex))
                        _mainSheet(ColumnKeys.最低部_上階梁スラブ符号, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階スラブ符号, layerIndex)).ToString
                        _mainSheet(ColumnKeys.最低部_上階梁成床厚, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階梁成床厚, layerIndex))
                        _mainSheet(ColumnKeys.最低部_内法高さ_設計値, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_内法高さ_設計値, layerIndex))
                        _mainSheet(ColumnKeys.最低部_内法高さ_低減値, sheetRow + layerIndex).Text = doc.GetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_内法高さ_低減値, layerIndex))
                        ' Flags are set only when stored as true; the cleared sheet leaves the
                        ' others unset.
                        If doc.GetBoolValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_梁, layerIndex)) Then
                            _mainSheet(ColumnKeys.最低部_部分_梁, sheetRow + layerIndex).Value = True
                        End If
                        If doc.GetBoolValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, layerIndex)) Then
                            _mainSheet(ColumnKeys.最低部_部分_傾斜屋根, sheetRow + layerIndex).Value = True
                        End If
                        If doc.GetBoolValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_その他, layerIndex)) Then
                            _mainSheet(ColumnKeys.最低部_部分_その他, sheetRow + layerIndex).Value = True
                        End If
                        ' Heights are recomputed from the loaded inputs instead of being taken
                        ' from stored results. Display values are written here but never read back
                        ' in this method.
                        Recalc(sheetRow + layerIndex)
                    Next
                    ' The wall and column flags are stored once per content, at layer 0, and shown
                    ' on the block's top row, where their columns are merged.
                    If doc.GetBoolValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸専用部_壁の有無, 0)) Then
                        _mainSheet(ColumnKeys.住戸専用部壁の有無, sheetRow).Value = True
                    End If
                    If doc.GetBoolValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸専用部_柱の有無, 0)) Then
                        _mainSheet(ColumnKeys.住戸専用部柱の有無, sheetRow).Value = True
                    End If
                    _cancelRefreshSummary = False
                    RefreshSummary(sheetRow)
                    sheetRow += layerCount
                End If
            Next
            For restRow = sheetRow To _mainSheet.Rows.Count - 1
                _mainSheet.Rows(restRow).Tag = Nothing
            Next
            _mainSheet.Redraw = beforeRedraw
            LoadDescription(_descriptionPanel, ActiveUnitDocument)
            ' The fourth description item is switched on after every load, and SaveData does the
            ' same before saving descriptions.
            If Not _descriptionCheckBox4.Checked Then
                _descriptionCheckBox4.Checked = True
            End If
            doc = Nothing
        End If
        _pageInitializing = False
    End Sub

    ''' <summary>
    ''' Reloads and regroups like RefreshPage, then takes a new snapshot, but does not reapply the
    ''' edit mode or reconnect the description panel.
    ''' </summary>
    Public Overrides Sub ResetPage()
        SetData()
        RefreshPlanContentsItems()
        RefreshGrouping()
        SaveControlValues()
        ContainerForm.RefreshGroupList()
    End Sub

    Public Overrides Sub RefreshPage()
        SetData()
        RefreshPlanContentsItems()
        RefreshGrouping()
        ContainerForm.RefreshGroupList()
        ' Assigning EditMode to itself re-runs the setter for the current mode, which reapplies
        ' locks, buttons and layout to the reloaded sheet. In entry mode the setter also runs
        ' SetData again.
        EditMode = EditMode
        ConnectDescription(_descriptionPanel)
    End Sub

    ''' <summary>
    ''' Description handlers are released before the description state is saved into the unit
    ''' document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    Protected Overrides Sub WorkPageFormBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        _mainSheet.Focus()
    End Sub

    ''' <summary>
    ''' Writes the sheet back into the DocumentUnitRenewal store. With saveRow -1 the dictionary is
    ''' cleared and each block is written with plan indexes 0, 1, 2 and so on in sheet order. With a
    ''' row number, only the row at that position is walked, and its plan index is the number of
    ''' tagged rows above it. Blocks whose group has no units are skipped and use no index. Blank
    ''' optional fields are not written, and blank slab codes and summaries are removed.
    ''' </summary>
    Private Sub SaveData(Optional ByVal saveRow As Integer = -1)
        If ActiveUnitDocument IsNot Nothing Then
            Dim endRow, planIndex, row, startRow, countRow As Integer
            Dim gp As Belsara.DocumentObjects.Group
            Dim layerCount As Integer
            Dim typeNameText, roomKeyText As String
            Dim typeNames As List(Of String)
            Dim layerIndex As Integer
            Dim doc As Belsara.DocumentObjects.DocumentUnitRenewal = CType(ActiveUnitDocument, Belsara.DocumentObjects.DocumentUnitRenewal)
            planIndex = 0
            If saveRow = -1 Then
                doc.DataDictionary.Clear()
            Else
                ' Example: with tags on rows 0 and 3 and saveRow 5, planIndex becomes 2.
                For countRow = 0 To saveRow - 1
                    If _mainSheet.Rows(countRow).Tag IsNot Nothing Then
                        planIndex += 1
                    End If
                Next
            End If
            startRow = If(saveRow = -1, 0, saveRow)
            endRow = If(saveRow = -1, _mainSheet.Rows.Count - 1, saveRow)
            doc.SetValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.低減値, _decreaseValueTextBox.Text)
            ' The stored content count is _inputGroups.Count, which SetData later uses as its loop
            ' bound when reading contents back.
            doc.SetValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数, _inputGroups.Count.ToString)
            row = startRow
            While row <= endRow
                If _mainSheet.Rows(row).Tag IsNot Nothing Then
                    gp = CType(_mainSheet.Rows(row).Tag, Belsara.DocumentObjects.Group)
                    If gp.UnitList.Count > 0 Then
                        roomKeyText = ""
                        For Each rm As DiagramRoom In gp.UnitList
                            If roomKeyText.Length > 0 Then
                                roomKeyText += ","
                            End If
                            roomKeyText += rm.Key.ToString
                        Next
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸Key, 0), roomKeyText)
                        ' The block's current display group number is stored as its last group
                        ' number, and SetData later puts it in the group's Tag.
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最終グループ番号, 0), _mainSheet(ColumnKeys.グループ, row).Text)
                        typeNames = New List(Of String)
                        typeNameText = ""
                        ' Type names are the distinct PlanTypeName values of the block's rooms, in
                        ' unit order. If reading them throws, the type text already on the sheet
                        ' is used instead.
                        Try
                            For Each rm As DiagramRoom In gp.UnitList
                                If Not typeNames.Contains(rm.PlanTypeName) Then
                                    typeNames.Add(rm.PlanTypeName)
                                    If typeNameText.Length > 0 Then
                                        typeNameText += ","
                                    End If
                                    typeNameText += rm.PlanTypeName
                                End If
                            Next
                        Catch ex As Exception
                            typeNameText = _mainSheet(ColumnKeys.設計タイプ, row).Text
                        End Try
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.タイプ名, 0), typeNameText)
                        layerCount = CInt(_mainSheet(ColumnKeys.層数, row).Text)
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.層数, 0), layerCount.ToString)
                        ' The block's sheet row is stored 1-based, so a block on row 0 is saved as
                        ' 1.
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.行番号, 0), (row + 1).ToString)
                        If _mainSheet(ColumnKeys.設計内容の要約, row).Text.Length > 0 Then
                            doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容の要約, 0), _mainSheet(ColumnKeys.設計内容の要約, row).Text)
                            gp.Summary = _mainSheet(ColumnKeys.設計内容の要約, row).Text
                        Else
                            doc.RemoveValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容の要約, 0))
                            gp.Summary = ""
                        End If
                        For layerIndex = 0 To layerCount - 1
                            ' Floor height is saved when its Value is set, under the 設計内容数 key
                            ' with this layer's index, which is the key SetData reads it from.
                            If _mainSheet(ColumnKeys.階高, row + layerIndex).Value IsNot Nothing Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数, layerIndex), _mainSheet(ColumnKeys.階高, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_対象住戸床レベル差, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差, layerIndex), _mainSheet(ColumnKeys.躯体天井高_対象住戸床レベル差, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_上階床レベル差, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階床レベル差, layerIndex), _mainSheet(ColumnKeys.躯体天井高_上階床レベル差, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_上階スラブ符号, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, layerIndex), _mainSheet(ColumnKeys.躯体天井高_上階スラブ符号, row + layerIndex).Text)
                            Else
                                doc.RemoveValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, layerIndex))
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_上階床厚, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_上階床厚, layerIndex), _mainSheet(ColumnKeys.躯体天井高_上階床厚, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_設計値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.低減値, layerIndex), _mainSheet(ColumnKeys.躯体天井高_設計値, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_低減値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_低減値, layerIndex), _mainSheet(ColumnKeys.躯体天井高_低減値, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.躯体天井高_表示値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.躯体天井高_表示値, layerIndex), _mainSheet(ColumnKeys.躯体天井高_表示値, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_対象住戸床レベル差, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差, layerIndex), _mainSheet(ColumnKeys.最低部_対象住戸床レベル差, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_上階床レベル差, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階床レベル差, layerIndex), _mainSheet(ColumnKeys.最低部_上階床レベル差, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_上階梁スラブ符号, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階スラブ符号, layerIndex), _mainSheet(ColumnKeys.最低部_上階梁スラブ符号, row + layerIndex).Text)
                            Else
                                doc.RemoveValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階スラブ符号, layerIndex))
                            End If
                            If _mainSheet(ColumnKeys.最低部_上階梁成床厚, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_上階梁成床厚, layerIndex), _mainSheet(ColumnKeys.最低部_上階梁成床厚, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_内法高さ_設計値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_内法高さ_設計値, layerIndex), _mainSheet(ColumnKeys.最低部_内法高さ_設計値, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_内法高さ_低減値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_内法高さ_低減値, layerIndex), _mainSheet(ColumnKeys.最低部_内法高さ_低減値, row + layerIndex).Text)
                            End If
                            If _mainSheet(ColumnKeys.最低部_内法高さ_表示値, row + layerIndex).Text.Length > 0 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, layerIndex), _mainSheet(ColumnKeys.最低部_内法高さ_表示値, row + layerIndex).Text)
                            End If
                            ' A flag is saved as "True" only when its value converts to 1. Unset
                            ' flags write nothing, so after a full save, which cleared the
                            ' dictionary, they read back as false.
                            If CInt(_mainSheet(ColumnKeys.最低部_部分_梁, row + layerIndex).Value) = 1 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_梁, layerIndex), "True")
                            End If
                            If CInt(_mainSheet(ColumnKeys.最低部_部分_傾斜屋根, row + layerIndex).Value) = 1 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, layerIndex), "True")
                            End If
                            If CInt(_mainSheet(ColumnKeys.最低部_部分_その他, row + layerIndex).Value) = 1 Then
                                doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.最低部室_部位_その他, layerIndex), "True")
                            End If
                        Next
                        If CInt(_mainSheet(ColumnKeys.住戸専用部壁の有無, row).Value) = 1 Then
                            doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸専用部_壁の有無, 0), "True")
                        End If
                        If CInt(_mainSheet(ColumnKeys.住戸専用部柱の有無, row).Value) = 1 Then
                            doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸専用部_柱の有無, 0), "True")
                        End If
                        ' Jumping by the layer count skips the untagged inner rows of the block
                        ' just written.
                        row += layerCount
                        planIndex += 1
                    Else
                        row += 1
                    End If
                Else
                    row += 1
                End If
            End While
            If Not _descriptionCheckBox4.Checked Then
                _descriptionCheckBox4.Checked = True
            End If
            SaveDescription(_descriptionPanel, ActiveUnitDocument)
            doc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rewrites only the type-name entries. It walks the blocks with the same rules as SaveData,
    ''' skipping unitless blocks without using a plan index, so each block's names land under the
    ''' plan index SaveData gives it.
    ''' </summary>
    Private Sub RefreshPlanTypeNames()
        If ActiveUnitDocument IsNot Nothing Then
            Dim endRow, planIndex, row, startRow As Integer
            Dim gp As Belsara.DocumentObjects.Group
            Dim layerCount As Integer
            Dim typeNameText As String
            Dim typeNames As List(Of String)
            Dim doc As Belsara.DocumentObjects.DocumentUnitRenewal = CType(ActiveUnitDocument, Belsara.DocumentObjects.DocumentUnitRenewal)
            planIndex = 0
            startRow = 0
            endRow = _mainSheet.Rows.Count - 1
            row = startRow
            While row <= endRow
                If _mainSheet.Rows(row).Tag IsNot Nothing Then
                    gp = CType(_mainSheet.Rows(row).Tag, Belsara.DocumentObjects.Group)
                    If gp.UnitList.Count > 0 Then
                        typeNames = New List(Of String)
                        typeNameText = ""
                        Try
                            For Each rm As DiagramRoom In gp.UnitList
                                If Not typeNames.Contains(rm.PlanTypeName) Then
                                    typeNames.Add(rm.PlanTypeName)
                                    If typeNameText.Length > 0 Then
                                        typeNameText += ","
                                    End If
                                    typeNameText += rm.PlanTypeName
                                End If
                            Next
                        Catch ex As Exception
                            typeNameText = _mainSheet(ColumnKeys.設計タイプ, row).Text
                        End Try
                        doc.SetValue(doc.GetDataKey(planIndex, Belsara.DocumentObjects.DocumentUnitRenewalKeys.タイプ名, 0), typeNameText)
                        layerCount = CInt(_mainSheet(ColumnKeys.層数, row).Text)
                        row += layerCount
                        planIndex += 1
                    Else
                        row += 1
                    End If
                Else
                    row += 1
                End If
            End While
            doc = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Compares the current string form of the sheet with the snapshot taken by SaveControlValues;
    ''' any difference counts as an edit.
    ''' </summary>
    Public Overrides Function IsEdited() As Boolean
        Dim nowData As String = ConvertControlValueToObject(_mainSheet).ToString
        Return Not (nowData = _saveData)
    End Function

    Public Overrides Sub SaveControlValues()
        _saveData = ConvertControlValueToObject(_mainSheet).ToString
    End Sub

    ''' <summary>
    ''' Compares the GetGroupString of candidate rows against every other tagged row. On the first
    ''' identical pair it shows their 1-based row numbers and returns False; otherwise it returns
    ''' True. With currentRow -1 the candidates are rows 0 to InputGroups.Count - 1; otherwise only
    ''' currentRow is checked.
    ''' </summary>
    Private Function DuplicationCheck(Optional ByVal currentRow As Integer = -1) As Boolean
        Dim endRow As Integer
        Dim startRow As Integer = 0
        endRow = 0
        If currentRow = -1 Then
            startRow = 0
            endRow = InputGroups.Count - 1
        Else
            startRow = currentRow
            endRow = currentRow
        End If
        For row As Integer = startRow To endRow
            If _currentRow > 0 Or _currentRow = -1 And _mainSheet.Rows(row).Tag IsNot Nothing Then
                Dim rowString As String = GetGroupString(row)
                For otherRow As Integer = 0 To _mainSheet.Rows.Count - 1
                    If otherRow <> row AndAlso _mainSheet.Rows(otherRow).Tag IsNot Nothing Then
                        Dim otherString As String = GetGroupString(otherRow)
                        If rowString = otherString Then
                            MessageBox.Show("No." & (row + 1).ToString & "と、No." & (otherRow + 1).ToString & "の設計内容が重複しているため登録できません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    End If
                Next
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' For each layer row of the block, concatenates the cells from 層数 through the summary column.
    ''' Text and label editors contribute their text, check boxes their Value when present, and any
    ''' other cell an empty field. Unlike GetRowValue, this includes raw inputs such as floor
    ''' heights and slab codes.
    ''' </summary>
    Private Function GetGroupString(ByVal baseRow As Integer) As String
        Dim result As String = ""
        Dim layerCount, row, col As Integer
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
        layerCount = 1
        ' A failed parse sets layerCount to 0, so a block with a blank layer count produces an
        ' empty string.
        Integer.TryParse(s(ColumnKeys.層数, baseRow).Text, layerCount)
        For row = baseRow To baseRow + layerCount - 1
            For col = ColumnKeys.層数 To ColumnKeys.設計内容の要約
                If result.Length > 0 Then
                    result += ","
                End If
                If TypeOf s(col, row).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor Or _
                    TypeOf s(col, row).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor Then
                    result += s(col, row).Text
                ElseIf TypeOf s(col, row).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor AndAlso s(col, row).Value IsNot Nothing Then
                    result += s(col, row).Value.ToString
                End If
            Next
        Next
        s = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Type names are refreshed before the cancel check, so they are written even when
    ''' CancelStorePage stops the full save.
    ''' </summary>
    Public Overrides Sub StorePage()
        RefreshPlanTypeNames()
        If CancelStorePage Then
            Exit Sub
        End If
        SaveData(-1)
    End Sub

    ''' <summary>
    ''' The group comes from a new DocumentUnitRenewal built on _document, not from the active unit
    ''' document's Groups.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        Dim tempDocument As New Belsara.DocumentObjects.DocumentUnitRenewal(_document)
        Return tempDocument.Groups.Add
    End Function

    ''' <summary>
    ''' Derives one row's design and display heights. Frame ceiling design = floor height + own
    ''' floor level difference − upper slab thickness − upper floor level difference, and its
    ''' display value = design − decrease when positive. Lowest part design = floor height + its own
    ''' level difference − upper level difference − beam depth or slab thickness, then minus its own
    ''' decrease. Cells that do not parse count as 0.
    ''' </summary>
    Private Sub Recalc(ByVal row As Integer)
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = Me._mainSheet
        Dim beforeRedraw As Boolean = s.Redraw
        s.Redraw = False
        Dim sV As Decimal
        sV = Nothing
        Decimal.TryParse(s(ColumnKeys.階高, row).Text, sV)
        ' A blank or zero floor height clears both ceiling values. The lowest part below is still
        ' computed, with the floor height taken as 0.
        If sV = 0 Then
            s(ColumnKeys.躯体天井高_設計値, row).Text = ""
            s(ColumnKeys.躯体天井高_表示値, row).Text = ""
        Else
            Dim uV, lsV, tV, hd As Decimal
            uV = Nothing
            Decimal.TryParse(s(ColumnKeys.躯体天井高_対象住戸床レベル差, row).Text, uV)
            lsV = Nothing
            Decimal.TryParse(s(ColumnKeys.躯体天井高_上階床厚, row).Text, lsV)
            tV = Nothing
            Decimal.TryParse(s(ColumnKeys.躯体天井高_上階床レベル差, row).Text, tV)

            ' Example: 2900 + 0 − 200 − 50 = 2650. With a decrease of 10 the displayed value is
            ' 2640.
            hd = sV + uV - lsV - tV
            s(ColumnKeys.躯体天井高_設計値, row).Text = hd.ToString
            Dim de As Decimal
            de = Nothing
            Decimal.TryParse(s(ColumnKeys.躯体天井高_低減値, row).Text, de)
            ' The display value stays blank unless it is positive: a design value of 5 with a
            ' decrease of 10 shows nothing.
            If hd - de > 0 Then
                s(ColumnKeys.躯体天井高_表示値, row).Text = (hd - de).ToString
            Else
                s(ColumnKeys.躯体天井高_表示値, row).Text = ""
            End If
        End If
        Dim bV As Decimal
        bV = Nothing
        Decimal.TryParse(s(ColumnKeys.最低部_対象住戸床レベル差, row).Text, bV)
        Dim ctV, su As Decimal
        ctV = Nothing
        Decimal.TryParse(s(ColumnKeys.最低部_上階床レベル差, row).Text, ctV)
        su = Nothing
        Decimal.TryParse(s(ColumnKeys.最低部_上階梁成床厚, row).Text, su)
        ' The lowest part is computed only when at least one of its three inputs is nonzero.
        ' Example: 2900 + 0 − 50 − 500 = 2350, and with a decrease of 10 it displays 2340.
        If bV = 0 And ctV = 0 And su = 0 Then
            s(ColumnKeys.最低部_内法高さ_設計値, row).Text = ""
            s(ColumnKeys.最低部_内法高さ_表示値, row).Text = ""
        Else
            Dim nu As Decimal
            nu = sV + bV - ctV - su
            s(ColumnKeys.最低部_内法高さ_設計値, row).Text = nu.ToString
            Dim de As Decimal
            de = Nothing
            Decimal.TryParse(s(ColumnKeys.最低部_内法高さ_低減値, row).Text, de)
            If nu - de > 0 Then
                s(ColumnKeys.最低部_内法高さ_表示値, row).Text = (nu - de).ToString
            Else
                s(ColumnKeys.最低部_内法高さ_表示値, row).Text = ""
            End If
        End If
        s.Redraw = beforeRedraw
        s = Nothing
    End Sub
#End Region

#Region "イベントハンドラ"

    ''' <summary>
    ''' Paints each group entry as a 50-pixel colour swatch holding the text before the first tab of
    ''' the group's ToString. In the drop-down list only, the text after the tab is drawn to the
    ''' right of the swatch. The group's ToString must contain a tab, because texts(1) is read.
    ''' </summary>
    Protected Overrides Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim gp As Belsara.DocumentObjects.Group = CType(_groupComboBox.Items(e.Index), Belsara.DocumentObjects.Group)
        Dim groupColor As Color
        Dim rect As Rectangle
        Dim texts() As String
        Dim colorWidth As Integer = 50
        groupColor = gp.GroupColor
        rect = e.Bounds
        texts = gp.ToString.Split(ControlChars.Tab)
        rect.Width = colorWidth - 1
        rect.Height = rect.Height - 3
        rect.Y = rect.Y + 1
        e.DrawBackground()
        Using br As New SolidBrush(groupColor)
            e.Graphics.FillRectangle(br, rect)
            e.Graphics.DrawRectangle(Pens.Black, rect)
            ' The swatch text is centred: for text 20 pixels wide, it starts 15 pixels from the
            ' item's left edge, and the vertical offset is likewise half the leftover height plus
            ' 1.
            Dim textSize As SizeF = e.Graphics.MeasureString(texts(0), _groupComboBox.Font)
            e.Graphics.DrawString(texts(0), _groupComboBox.Font, _
                If(ZALLALORConstants.IsDark(groupColor), SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                e.Bounds.Left + (colorWidth - CLng(textSize.Width)) \ 2, _
                e.Bounds.Top + (e.Bounds.Height - CLng(textSize.Height)) \ 2 + 1)
            ' The closed box (ComboBoxEdit state) shows only the swatch, which fits its 74-pixel
            ' width.
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                e.Graphics.DrawString(texts(1), _groupComboBox.Font, _
                    If((e.State And DrawItemState.Selected) > 0, SystemBrushes.HighlightText, SystemBrushes.ControlText), _
                    e.Bounds.X + colorWidth + 2, _
                    e.Bounds.Top + (e.Bounds.Height - CLng(textSize.Height)) \ 2 + 1)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Validates and then saves. A missing part flag or a lowest part above the ceiling blocks the
    ''' save and moves focus to the offending cell; equal heights only warn. Entry mode attaches a
    ''' new Group to the current row and asks for rooms through GroupConfirmDialog. Modification
    ''' mode asks for confirmation and a modify reason, then drops unitless rows and saves
    ''' everything.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If _activeUnitDocument Is Nothing Then
            Exit Sub
        End If
        Dim partsMessage As String
        If MaxLowPartsCheack() Then
            partsMessage = "最も低い部分:内法高さが計算されていますが、" & vbCrLf & "部位が選択されていません。"
            MessageBox.Show(partsMessage, "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            _mainSheet.Focus()
            Exit Sub
        End If
        Dim heightMessage As String
        If InputDataChk() Then
            heightMessage = "最も低い部分:内法高さ表示値が" & vbCrLf & "躯体天井高表示値より高くなっています。"
            MessageBox.Show(heightMessage, "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            _mainSheet.Focus()
            Exit Sub
        End If
        Dim equalsMessage As String
        If InputDataEqualsChk() Then
            equalsMessage = "表示値が同値となる場合、最も低い部分は表示されません。"
            MessageBox.Show(equalsMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Select Case ContainerForm.EditMode
            Case EditModeKeys.設計内容の入力
                Dim gcd As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.新規登録)
                AddHandler gcd.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler gcd.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                ' The group is created and tagged before the dialog opens, so RefreshGrouping has
                ' already numbered the new block and the dialog can show its number and summary.
                ' If the dialog is cancelled, the tag and the group are undone below.
                Dim newGroup As Belsara.DocumentObjects.Group = _inputGroups.Add
                newGroup.Tag = _mainSheet(ColumnKeys.グループ, _currentRow).Value.ToString
                _mainSheet.Rows(_currentRow).Tag = newGroup
                newGroup.SetActiveStatus()
                RefreshPlanContentsItems()
                RefreshGrouping()
                Dim groupNumber As Integer = 0
                Integer.TryParse(_mainSheet(ColumnKeys.グループ, _currentRow).Text, groupNumber)
                gcd.GroupNumber = groupNumber
                gcd.Summary = _mainSheet(ColumnKeys.設計内容の要約, _currentRow).Text
                gcd.DiagramDrawingEditer.ActiveItem = Nothing
                If gcd.ShowDialog(Me) = DialogResult.OK Then
                    _activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True
                    newGroup.Summary = gcd.Summary
                    _mainSheet(ColumnKeys.設計内容の要約, _currentRow).Text = gcd.Summary
                    ' The selected rooms are added to the new group and taken out of every other
                    ' input group, so a room belongs to only one block. Blocks emptied this way
                    ' are kept until a later save in modification mode.
                    Dim selectRooms() As DiagramRoom = _document.DiagramRoot.Rooms.ToValidUnits(gcd.DiagramDrawingEditer.SelectedItems)
                    newGroup.AddRooms(selectRooms, True)
                    For Each otherGroup As Belsara.DocumentObjects.Group In _inputGroups
                        If otherGroup IsNot newGroup Then
                            For Each rm As DiagramRoom In selectRooms
                                If otherGroup.UnitList.Contains(rm) Then
                                    otherGroup.UnitList.Remove(rm)
                                End If
                            Next
                        End If
                    Next
                    ' The document is saved before regrouping and building a new free row; the
                    ' snapshot is taken last so the fresh free row counts as unedited.
                    SaveData(-1)
                    RefreshGrouping()
                    _containerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()
                    _containerForm.RefreshGroupList()
                    RefreshPlanContentsItems()
                    ActivateFreeRow()
                    _mainSheet.Focus()
                    SaveControlValues()
                Else
                    ' On cancel the row loses its tag and group. RefreshGrouping styles only
                    ' tagged blocks, so the 入力中 marker and its colours are redrawn here.
                    _mainSheet.Rows(_currentRow).Tag = Nothing
                    _inputGroups.Remove(newGroup)
                    RefreshPlanContentsItems()
                    RefreshGrouping()
                    _mainSheet(ColumnKeys.グループ, _currentRow).Text = "入力中"
                    _mainSheet(ColumnKeys.グループ, _currentRow).SetBorder(New BorderLine(_mainSheet.GridLine.Color, BorderLineStyle.Thick), Borders.All)
                    _mainSheet(ColumnKeys.グループ, _currentRow).BackColor = SystemColors.ControlDarkDark
                    _mainSheet(ColumnKeys.グループ, _currentRow).ForeColor = Color.White
                    _mainSheet(ColumnKeys.グループ, _currentRow).Enabled = True
                End If
                ' Handlers are detached before disposal because the dialog is created anew on
                ' every registration.
                RemoveHandler gcd.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler gcd.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                gcd.Dispose()
            Case EditModeKeys.設計内容の変更
                ' An empty block only adds a warning line to the confirmation; the removal happens
                ' after the user accepts.
                Dim hasEmptyRow As Boolean = False
                For row As Integer = 0 To _mainSheet.MaxRows - 1
                    If _mainSheet.Rows(row).Tag IsNot Nothing AndAlso TypeOf _mainSheet.Rows(row).Tag Is Belsara.DocumentObjects.Group Then
                        Dim rowGroup As Belsara.DocumentObjects.Group = CType(_mainSheet.Rows(row).Tag, Belsara.DocumentObjects.Group)
                        If rowGroup.UnitList.Count = 0 Then
                            hasEmptyRow = True
                            Exit For
                        End If
                    End If
                Next
                Dim confirmMessage As String = "編集した内容を保存します。" & vbCrLf & "よろしいですか?"
                If hasEmptyRow Then
                    confirmMessage = confirmMessage & vbCrLf & "※住戸が割り当てられていない行は削除されます。"
                End If
                ' AndAlso asks for the modify reason only after Yes, and declining the reason
                ' cancels the save. Empty rows are removed before the ranges are rebuilt, and
                ' RefreshPage reloads the saved state at the end.
                If MessageBox.Show(confirmMessage, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes AndAlso ModiFyReasonInput() Then
                    RemoveEmptyRows()
                    RefreshPlanContentsItems()
                    RefreshGrouping()
                    SaveData(-1)
                    SaveControlValues()
                    RefreshPage()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' In modification mode, deletes the blocks touched by the first selected range, widened to
    ''' whole blocks: a selection of rows 5 to 6 inside a block covering 4 to 7 becomes 4 to 7.
    ''' Unless the project is in new mode, it refuses when any room in those blocks has no modify
    ''' entry for this page. After confirmation it removes the groups and rows and regroups; when no
    ''' input group is left it saves and switches the container to entry mode.
    ''' </summary>
    Protected Overrides Sub RemoveButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If EditMode = EditModeKeys.設計内容の変更 Then
            Dim blocks() As Range
            Dim bottomRow As Integer
            Dim selectRange As Range
            Dim beforeKeepHighlighted As Boolean
            Dim topRow As Integer
            Dim hasOtherRoom As Boolean
            Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
            blocks = s.GetBlocks(CType(0, BlocksType))
            If blocks.Count > 0 Then
                s.SelectableArea = CType(2, SelectableArea)
                topRow = blocks(0).TopRow
                bottomRow = blocks(0).BottomRow
                For Each item As PlanContentsItem In _planContentsItems
                    If topRow >= item.TopRow And topRow <= item.BottomRow Then
                        topRow = item.TopRow
                    End If
                    If bottomRow >= item.TopRow And bottomRow <= item.BottomRow Then
                        bottomRow = item.BottomRow
                    End If
                Next
                If _document.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                    hasOtherRoom = False
                    For row As Integer = topRow To bottomRow
                        If TypeOf s.Rows(row).Tag Is Belsara.DocumentObjects.Group Then
                            Dim gp As Belsara.DocumentObjects.Group = CType(s.Rows(row).Tag, Belsara.DocumentObjects.Group)
                            For Each rm As DiagramRoom In gp.UnitList
                                ' A room with no current modify entry is treated the same as one
                                ' whose entry lacks this page, and the deletion is refused.
                                Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(rm)
                                If modifyRoom Is Nothing Then
                                    hasOtherRoom = True
                                    Exit For
                                End If
                                If Not modifyRoom.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) Then
                                    hasOtherRoom = True
                                    Exit For
                                End If
                            Next
                            If hasOtherRoom Then
                                Exit For
                            End If
                        End If
                    Next
                    If hasOtherRoom Then
                        MessageBox.Show("選択範囲に変更対象外の住戸を含む設計内容が含まれています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                ' The blocks are highlighted from the type column across, with KeepHighlighted
                ' raised so the selection stays visible while the message box has focus.
                selectRange = New Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.max, bottomRow)
                s.UIClearAllSelection()
                beforeKeepHighlighted = s.KeepHighlighted
                s.KeepHighlighted = True
                s.UIAddSelection(selectRange)
                If MessageBox.Show("選択した設計内容を削除します。" & vbCrLf & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    For row As Integer = topRow To bottomRow
                        If s.Rows(row).Tag IsNot Nothing AndAlso TypeOf s.Rows(row).Tag Is Belsara.DocumentObjects.Group Then
                            Dim removeGroup As Belsara.DocumentObjects.Group = CType(s.Rows(row).Tag, Belsara.DocumentObjects.Group)
                            _inputGroups.Remove(removeGroup)
                            s.Rows(row).Tag = Nothing
                        End If
                    Next
                    ' The tags and groups are cleared before the rows are removed, then the ranges
                    ' and grouping are rebuilt from the rows that remain.
                    s.RemoveRow(topRow, bottomRow - topRow + 1)
                    RefreshPlanContentsItems()
                    RefreshGrouping()
                    ContainerForm.RefreshGroupList()
                End If
                s.SelectableArea = CType(0, SelectableArea)
                If _inputGroups.Count = 0 Then
                    SaveData(-1)
                    ContainerForm.EditMode = EditModeKeys.設計内容の入力
                End If
                s.KeepHighlighted = beforeKeepHighlighted
            End If
            s = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when IsEdited reports no change. Entry mode clears only the current row from
    ''' the type column onward and takes a new snapshot. Modification mode reloads the whole page
    ''' from the document.
    ''' </summary>
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not IsEdited() Then
            Exit Sub
        End If
        Select Case EditMode
            Case EditModeKeys.設計内容の入力
                If MessageBox.Show("入力中の設計内容を消去します。" & vbCrLf & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                    Exit Sub
                End If
                _mainSheet.Clear(New Range(ColumnKeys.設計タイプ, _currentRow, ColumnKeys.max, _currentRow), CType(1, DataTransferMode))
                SaveControlValues()
                _mainSheet.ActivePosition = New Position(ColumnKeys.設計タイプ, _currentRow)
            Case EditModeKeys.設計内容の変更
                If MessageBox.Show("設計内容を編集前の状態に戻します。" & vbCrLf & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                    Exit Sub
                End If
                RefreshPage()
                SaveControlValues()
        End Select
    End Sub

    ''' <summary>
    ''' Vetoes the dialog's OK when any selected room's floor count differs from the block's layer
    ''' count, and lists those unit numbers. The block row is _currentRow in entry mode and the
    ''' active row otherwise; a blank or zero layer count skips the check. Example: with a layer
    ''' count of 2, a room with 3 floors cancels the selection.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)
        Dim layerCount As Integer = 0
        Dim row As Integer = If(EditMode = EditModeKeys.設計内容の入力, _currentRow, _mainSheet.ActivePosition.Row)
        If _mainSheet(ColumnKeys.層数, row).Text.Length > 0 Then
            layerCount = CInt(_mainSheet(ColumnKeys.層数, row).Text)
        End If
        If layerCount > 0 Then
            Dim selectRooms() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
            Dim unmatchedUnits As String = ""
            For Each rm As DiagramRoom In selectRooms
                If rm.Floors.Count <> layerCount Then
                    If unmatchedUnits.Length > 0 Then
                        unmatchedUnits += ","
                    End If
                    unmatchedUnits += rm.UnitNumber
                End If
            Next
            If unmatchedUnits.Length > 0 Then
                MessageBox.Show("選択範囲に層数が一致しない住戸が含まれているため登録できません。" & vbCrLf & vbCrLf & unmatchedUnits, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Preselects the drawing items of every room in _newGroupRoomList, makes the first of them the
    ''' active item, and redraws. With an empty list the dialog keeps its own selection.
    ''' </summary>
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
        Dim isFirst As Boolean
        If _newGroupRoomList IsNot Nothing AndAlso _newGroupRoomList.Count > 0 Then
            isFirst = True
            e.DDE.SelectedItems.Clear()
            For Each rm As DiagramRoom In _newGroupRoomList
                For Each ddi As DiagramDrawingItem In rm.DrawingItems
                    e.DDE.SelectedItems.Add(ddi)
                    If isFirst Then
                        e.DDE.ActiveItem = ddi
                        isFirst = False
                    End If
                Next
            Next
            e.DDE.Draw()
        End If
    End Sub

    Private Sub UnitRenewal_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        _mainSheet.ProcessTabKey = True
    End Sub

    ''' <summary>
    ''' After initialization, keeps the title width and the work area's height following the client
    ''' size. The panel's top is left unchanged, so the current edit mode's layout is kept.
    ''' </summary>
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Initializing Then
            If _titleLabel IsNot Nothing Then
                _titleLabel.Width = Me.ClientSize.Width
            End If
            If _baseWorkAreaPanel IsNot Nothing Then
                _baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, _cancelButton.Top - _baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            End If
        End If
    End Sub

#Region "DocumentWorkAreaのイベント"
    ''' <summary>
    ''' Only the unit selection button and the flag columns act; the other columns are listed
    ''' without code. The button opens a room selection dialog, preloaded in modification mode with
    ''' the block's rooms. On OK it writes the type names and layer count. In modification mode it
    ''' also replaces the block's rooms, removes them from the other blocks, records the group
    ''' number when the room set changed, and regroups.
    ''' </summary>
    Private Sub _mainSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _mainSheet.CellNotify
        Select Case e.Position.Column
            Case ColumnKeys.グループ
            Case ColumnKeys.住戸選択ボタン
                Dim gcd As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.更新_住戸選択)
                AddHandler gcd.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler gcd.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                Dim beforeRooms As New List(Of DiagramRoom)
                Dim planNumber As Integer = -1
                gcd.DiagramDrawingEditer.ActiveItem = Nothing
                If Me.EditMode = EditModeKeys.設計内容の変更 Then
                    ' The group cell must hold a number here; it becomes the number recorded in
                    ' _chgGrpList.
                    planNumber = CInt(_mainSheet(ColumnKeys.グループ, e.Position.Row).Text)
                    If _newGroupRoomList Is Nothing Then
                        _newGroupRoomList = New List(Of DiagramRoom)
                    End If
                    _newGroupRoomList.Clear()
                    beforeRooms.Clear()
                    If _mainSheet.Rows(e.Position.Row).Tag IsNot Nothing AndAlso _
                        TypeOf _mainSheet.Rows(e.Position.Row).Tag Is Belsara.DocumentObjects.Group Then
                        Dim gp As Belsara.DocumentObjects.Group = CType(_mainSheet.Rows(e.Position.Row).Tag, Belsara.DocumentObjects.Group)
                        For Each rm As DiagramRoom In gp.UnitList
                            _newGroupRoomList.Add(rm)
                            beforeRooms.Add(rm)
                        Next
                    End If
                End If

                If _newGroupRoomList IsNot Nothing AndAlso _newGroupRoomList.Count > 0 Then
                    gcd.DiagramDrawingEditer.SelectedItems.Clear()
                    For Each rm As DiagramRoom In _newGroupRoomList
                        For Each ddi As DiagramDrawingItem In rm.DrawingItems
                            gcd.DiagramDrawingEditer.SelectedItems.Add(ddi)
                        Next
                    Next
                    gcd.DiagramDrawingEditer.Draw()
                End If

                If gcd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    _activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True
                    Dim selectRooms() As DiagramRoom = _document.DiagramRoot.Rooms.ToValidUnits(gcd.DiagramDrawingEditer.SelectedItems)
                    Dim typeNames As New List(Of String)
                    Dim 層数 As Integer = 0
                    _newGroupRoomList = New List(Of DiagramRoom)
                    For Each rm As DiagramRoom In selectRooms
                        _newGroupRoomList.Add(rm)
                        If typeNames.Contains(rm.PlanTypeName) = False Then
                            typeNames.Add(rm.PlanTypeName)
                        End If
                        ' The layer count comes from the first selected room.
                        ' OnGroupConfirmDialog_OKButtonClicked has already rejected rooms whose
                        ' floor count differs from a nonzero count on the row.
                        If 層数 = 0 Then
                            '層数を取得してOK
                            層数 = rm.Floors.Count
                        End If
                    Next
                    If Me.EditMode = EditModeKeys.設計内容の変更 Then
                        'グルーピング変更された住戸リスト
                        Dim chgFlg As Boolean = False
                        '比較(追加ならChgGrpListに追加、変化なしならなにもしない)
                        If beforeRooms.Count = _newGroupRoomList.Count Then
                            For Each chkRoom As DiagramRoom In beforeRooms
                                If _newGroupRoomList.Contains(chkRoom) = False Then
                                    chgFlg = False
                                    Exit For
                                Else
                                    chgFlg = True
                                End If
                            Next
                        End If
                        If chgFlg = False AndAlso _chgGrpList.Contains(planNumber) = False Then
                            _chgGrpList.Add(planNumber)
                        End If
                        If _mainSheet.Rows(e.Position.Row).Tag IsNot Nothing AndAlso _
                            TypeOf _mainSheet.Rows(e.Position.Row).Tag Is Belsara.DocumentObjects.Group Then
                            Dim gp As Belsara.DocumentObjects.Group = CType(_mainSheet.Rows(e.Position.Row).Tag, Belsara.DocumentObjects.Group)
                            gp.UnitList.Clear()
                            For Each rm As DiagramRoom In _newGroupRoomList
                                gp.UnitList.Add(rm)
                            Next
                            For i As Integer = 0 To _mainSheet.Rows.Count - 1
                                If i <> e.Position.Row Then
                                    If _mainSheet.Rows.Item(i).Tag IsNot Nothing AndAlso TypeOf _mainSheet.Rows(i).Tag Is Belsara.DocumentObjects.Group Then
                                        Dim gp2 As Belsara.DocumentObjects.Group = CType(_mainSheet.Rows.Item(i).Tag, Belsara.DocumentObjects.Group)
                                        For Each rm As DiagramRoom In _newGroupRoomList
                                            If gp2.UnitList.Contains(rm) Then
                                                gp2.UnitList.Remove(rm)
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
                    Dim ts As String = ""
                    For Each tn As String In typeNames
                        If ts.Length > 0 Then
                            ts &= ","
                        End If
                        ts &= tn
                    Next
                    _mainSheet(ColumnKeys.設計タイプ, e.Position.Row).Text = ts
                    _mainSheet(ColumnKeys.層数, e.Position.Row).Text = 層数.ToString
                    ' Layer numbers run from 1 on each row of a multi-layer block; a single layer
                    ' shows "-", as in SetData.
                    If 層数 > 1 Then
                        For layerIndex As Integer = 0 To 層数 - 1
                            _mainSheet(ColumnKeys.層No, e.Position.Row + layerIndex).Text = (layerIndex + 1).ToString
                        Next
                    Else
                        _mainSheet(ColumnKeys.層No, e.Position.Row).Text = "-"
                    End If
                    _mainSheet.Focus()
                    ContainerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()

                    If EditMode = EditModeKeys.設計内容の変更 Then
                        RefreshGrouping()
                        ContainerForm.RefreshGroupList()
                        RefreshPlanContentsItems()
                    Else
                        ' In entry mode the block has no Group yet, so the chosen rooms are only
                        ' highlighted in the diagram instead of being regrouped.
                        If _containerForm IsNot Nothing Then
                            For Each rm As DiagramRoom In _newGroupRoomList
                                _containerForm.GroupDiagramForm.StrongAppearanceRooms.Add(rm)
                            Next
                            _containerForm.GroupDiagramForm.RefreshGroupList()
                        End If
                    End If
                    _mainSheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.階高, e.Position.Row)
                End If
                RemoveHandler gcd.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler gcd.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                gcd.Dispose()

            Case ColumnKeys.設計タイプ

            Case ColumnKeys.層No

            Case ColumnKeys.層数

            Case ColumnKeys.階高

            Case ColumnKeys.躯体天井高_対象住戸床レベル差

            Case ColumnKeys.躯体天井高_上階床レベル差, _
                ColumnKeys.躯体天井高_上階スラブ符号, _
                ColumnKeys.躯体天井高_上階床厚

            Case ColumnKeys.躯体天井高_設計値
            Case ColumnKeys.躯体天井高_低減値, _
                ColumnKeys.躯体天井高_表示値
            Case ColumnKeys.最低部_対象住戸床レベル差
            Case ColumnKeys.最低部_上階床レベル差, _
                ColumnKeys.最低部_上階梁スラブ符号, _
                ColumnKeys.最低部_上階梁成床厚
            Case ColumnKeys.最低部_内法高さ_設計値
            Case ColumnKeys.最低部_内法高さ_低減値
            Case ColumnKeys.最低部_内法高さ_表示値
            Case ColumnKeys.最低部_部分_梁, ColumnKeys.最低部_部分_傾斜屋根, _
                ColumnKeys.最低部_部分_その他
                ' The three part flags are mutually exclusive: setting one clears the other two in
                ' this row. _valueChangeEventCancel keeps those writes out of the change handlers.
                ' Example: setting 傾斜屋根 clears 梁 and その他.
                If CInt(_mainSheet.ActiveCell.Value) = 1 Then
                    _valueChangeEventCancel = True
                    For col As Integer = ColumnKeys.最低部_部分_梁 To ColumnKeys.最低部_部分_その他
                        If col <> e.Position.Column Then
                            _mainSheet(col, e.Position.Row).Value = 0
                        End If
                    Next
                    _valueChangeEventCancel = False
                End If
                Me.RefreshSummary(e.Position.Row)
            Case ColumnKeys.住戸専用部壁の有無, _
                ColumnKeys.住戸専用部柱の有無
                Me.RefreshSummary(e.Position.Row)
            Case ColumnKeys.設計内容の要約

        End Select
    End Sub

    ''' <summary>
    ''' Hides the tooltip when the mouse leaves the sheet, if one was ever created.
    ''' </summary>
    Private Sub _mainSheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.MouseLeave
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub

    ''' <summary>
    ''' Shows the full text of a cell that is wider than its column as a tooltip below the cell's
    ''' centre, reformatted to five comma-separated items per line. Work is done only when the mouse
    ''' reaches a different cell from _lastPosition. Example: a,b,c,d,e,f becomes "a, b, c, d, e"
    ''' and then "f" on a new line.
    ''' </summary>
    Private Sub _mainSheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainSheet.MouseMove
        Dim hitRange As New GrapeCity.Win.ElTabelleSheet.Range
        Dim hitPosition As GrapeCity.Win.ElTabelleSheet.Position

        Dim hide As Boolean = False
        Dim res As String
        Dim vl() As String
        Dim exLine As Integer
        Dim exitLoop As Integer
        Dim giffSize As System.Drawing.SizeF
        Dim g As System.Drawing.Graphics
        Dim rect As Rectangle
        Dim tempStr As String

        'マウスのあるセルの値を取りだし
        If _mainSheet.HitTest(e.Location, hitRange) = GrapeCity.Win.ElTabelleSheet.SheetArea.Cells Then
            hitPosition = _
                        New GrapeCity.Win.ElTabelleSheet.Position(hitRange.LeftColumn, hitRange.TopRow)
            'ヒントヒットしたセルの取得
            If hitPosition.Equals(_lastPosition) = False Then
                'マウスのあるセルの値
                tempStr = _mainSheet(hitPosition.Column, hitPosition.Row).Text
                If tempStr.Length > 0 Then
                    vl = tempStr.Split(CChar(","))
                    exLine = 0
                    exitLoop = 0
                    res = ""
                    For exitLoop = 0 To vl.Count - 1
                        exLine += 1
                        If exLine > 5 Then
                            res += vbCrLf
                            exLine = 1
                        End If
                        If exLine > 1 Then
                            res += ", "
                        End If
                        res += vl(exitLoop)
                    Next
                    g = Me._mainSheet.CreateGraphics
                    giffSize = g.MeasureString(tempStr, Me._mainSheet(hitPosition.Column, hitPosition.Row).Font)

                    ' The width is measured on the original cell text, not on the reformatted
                    ' tooltip text.
                    If giffSize.Width > Me._mainSheet.Columns(hitPosition.Column).Width Then
                        'ツールチップ表示
                        rect = Me._mainSheet.PositionToRectangle(hitPosition)
                        ' The tooltip is created on first use and kept for later cells.
                        If _toolTip Is Nothing Then
                            _toolTip = New ToolTip
                            _toolTip.AutoPopDelay = 5000
                            _toolTip.AutomaticDelay = 500
                            _toolTip.UseFading = True
                            _toolTip.IsBalloon = False
                            _toolTip.InitialDelay = 100
                            _toolTip.ShowAlways = False
                        End If
                        _toolTip.Show(res, _mainSheet, rect.Right - rect.Width \ 2, rect.Bottom)
                    Else
                        hide = True
                    End If
                    g.Dispose()

                Else
                    '空白の場合は非表示
                    hide = True
                End If

                _lastPosition = hitPosition
            End If
        End If
        If hide Then
            'もし表示していればツールチップ非表示
            If _toolTip IsNot Nothing Then
                _toolTip.Hide(_mainSheet)
            End If
        End If
    End Sub

    ''' <summary>
    ''' In modification mode on a document with a receipt number, records the row's group number in
    ''' _chgGrpList the first time a value in that row really changes, so ModiFyReasonInput later
    ''' attaches a reason to it. Only group cells that parse to a positive integer count. Example:
    ''' 2450 retyped as 2450 records nothing.
    ''' </summary>
    Private Sub _mainSheet_ValueChanging(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangingEventArgs) Handles _mainSheet.ValueChanging
        If _pageInitializing Or _valueChangeEventCancel Then
            Exit Sub
        End If

        If _document.Properties.ReceiptNumber.Length > 0 AndAlso EditMode = EditModeKeys.設計内容の変更 Then
            Dim planNumber As Integer = -1
            Dim newValue, oldValue As String
            'グルーピング変更された住戸リスト
            '新しい値と古い値を比較して異ならなければChgGrpListに追加しない
            If _mainSheet(ColumnKeys.グループ, e.Position.Row).Text.Length > 0 Then
                If Integer.TryParse(_mainSheet(ColumnKeys.グループ, e.Position.Row).Text, planNumber) Then
                    newValue = If(e.Value Is Nothing, "", e.Value.ToString)
                    oldValue = If(e.OldValue Is Nothing, "", e.OldValue.ToString)
                    If newValue <> oldValue AndAlso _chgGrpList.Contains(planNumber) = False AndAlso planNumber > 0 Then
                        _chgGrpList.Add(planNumber)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A change to the layer count re-locks the block in entry mode, or inserts and removes rows at
    ''' the block's bottom in modification mode. Input height columns trigger Recalc and then
    ''' RefreshSummary. Flag columns refresh the summary here only when the new value is unset; set
    ''' values are handled by CellNotify.
    ''' </summary>
    Private Sub _mainSheet_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _mainSheet.ValueChanged
        If _pageInitializing Or _valueChangeEventCancel Then
            Exit Sub
        End If
        Dim s As GrapeCity.Win.ElTabelleSheet.Sheet

        s = _mainSheet
        Select Case e.Position.Column
            Case ColumnKeys.層数
                If _mainSheet(ColumnKeys.層数, e.Position.Row).Text.Length > 0 Then
                    Dim 層数 As Integer = CInt(_mainSheet(ColumnKeys.層数, e.Position.Row).Text)
                    Dim s2 As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
                    If EditMode = EditModeKeys.設計内容の入力 Then
                        s2.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, 0, ColumnKeys.max, s2.Rows.Count - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
                        _currentRow = e.Position.Row
                        SetCellLock(_currentRow, _currentRow + 層数 - 1)
                        ' Only the three rows below the current row are handled. Rows within the
                        ' new count receive the decrease text and rows past it are blanked.
                        ' Example: with a current row of 6 and a count of 2, row 7 is filled and
                        ' rows 8 and 9 are cleared.
                        For row As Integer = _currentRow + 1 To _currentRow + 3
                            If row <= s2.MaxRows - 1 Then
                                If row <= _currentRow + 層数 - 1 Then
                                    s2(ColumnKeys.躯体天井高_低減値, row).Text = _decreaseValueTextBox.Text
                                    s2(ColumnKeys.最低部_内法高さ_低減値, row).Text = _decreaseValueTextBox.Text
                                Else
                                    s2(ColumnKeys.躯体天井高_低減値, row).Text = ""
                                    s2(ColumnKeys.最低部_内法高さ_低減値, row).Text = ""
                                End If
                            End If
                        Next
                    Else
                        '変更の場合
                        For Each item As PlanContentsItem In _planContentsItems
                            If item.TopRow = e.Position.Row Then
                                ' Example: a block covering rows 4 to 6 (dtc 3) with a new count
                                ' of 1 removes rows 5 and 6 through RemoveRow(6 - 2 + 1, 2). A new
                                ' count of 5 inserts 2 rows after row 6.
                                Dim dtc As Integer = CInt(item.BottomRow - item.TopRow) + 1
                                If 層数 = dtc Then
                                    '数が同じならそのまま
                                    Exit For
                                Else
                                    '異なっている場合、既存より小さければBottomRowから行を削除
                                    If dtc > 層数 Then
                                        '既存のほうが大きい場合
                                        '既存数-指定数
                                        Dim rdc As Integer = dtc - 層数
                                        _mainSheet.RemoveRow(item.BottomRow - rdc + 1, rdc)
                                    Else
                                        '指定数が大きいときはBottomRowの下に行を追加
                                        Dim adc As Integer = 層数 - dtc
                                        _mainSheet.InsertRow(item.BottomRow + 1, adc)
                                    End If
                                    RefreshPlanContentsItems()
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                    s2 = Nothing
                End If

            Case ColumnKeys.階高, _
                ColumnKeys.躯体天井高_対象住戸床レベル差, _
                ColumnKeys.躯体天井高_上階床レベル差, _
                ColumnKeys.躯体天井高_上階床厚, _
                ColumnKeys.躯体天井高_低減値, _
                ColumnKeys.最低部_対象住戸床レベル差, _
                ColumnKeys.最低部_上階床レベル差, _
                ColumnKeys.最低部_上階梁成床厚, _
                ColumnKeys.最低部_内法高さ_低減値
                Dim red_stat As Boolean = s.Redraw
                s.Redraw = False
                Recalc(e.Position.Row)
                RefreshSummary(e.Position.Row)
                s.Redraw = red_stat

            Case ColumnKeys.最低部_部分_梁, _
                ColumnKeys.最低部_部分_傾斜屋根, _
                ColumnKeys.最低部_部分_その他, _
                ColumnKeys.住戸専用部壁の有無, _
                ColumnKeys.住戸専用部柱の有無
                If s(e.Position.Column, e.Position.Row).Value Is Nothing Then
                    RefreshSummary(e.Position.Row)
                End If

        End Select

        s = Nothing
    End Sub

    ''' <summary>
    ''' Enter or Tab sends focus back to the sheet, which also triggers the Validated handler.
    ''' </summary>
    Private Sub _decreaseValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _decreaseValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            _mainSheet.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Characters that Char.IsNumber rejects are replaced with ChrW(0), so they never reach the
    ''' text.
    ''' </summary>
    Private Sub _decreaseValueTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _decreaseValueTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False Then
            e.KeyChar = ChrW(0)
        End If

    End Sub

    ''' <summary>
    ''' In modification mode, when the text differs from the value kept in Tag, offers to apply it
    ''' to every row. Only decrease cells that already hold text are overwritten, with
    ''' _pageInitializing raised so ValueChanged stays silent, and each row is then recalculated and
    ''' summarized explicitly. Tag is updated only when the user accepts, so declining asks again at
    ''' the next validation.
    ''' </summary>
    Private Sub _decreaseValueTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _decreaseValueTextBox.Validated
        If EditMode = EditModeKeys.設計内容の変更 Then
            If _decreaseValueTextBox.Tag Is Nothing OrElse _decreaseValueTextBox.Text <> _decreaseValueTextBox.Tag.ToString Then
                If MessageBox.Show("変更した低減値を全ての設計内容に反映しますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    Dim s As GrapeCity.Win.ElTabelleSheet.Sheet = _mainSheet
                    Dim beforeRedraw As Boolean = s.Redraw
                    s.Redraw = False
                    For row As Integer = 0 To s.Rows.Count - 1
                        _pageInitializing = True
                        If s(ColumnKeys.躯体天井高_低減値, row).Text.Length > 0 Then
                            s(ColumnKeys.躯体天井高_低減値, row).Text = _decreaseValueTextBox.Text
                        End If
                        If s(ColumnKeys.最低部_内法高さ_低減値, row).Text.Length > 0 Then
                            s(ColumnKeys.最低部_内法高さ_低減値, row).Text = _decreaseValueTextBox.Text
                        End If
                        _pageInitializing = False
                        Me.Recalc(row)
                        Me.RefreshSummary(row)
                    Next
                    s.Redraw = beforeRedraw
                    s = Nothing
                    MessageBox.Show("低減値の変更を反映しました。" & vbCrLf & "変更した低減値は「変更内容を保存」ボタンをクリックして保存するまで確定されません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _decreaseValueTextBox.Tag = _decreaseValueTextBox.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In entry mode a nonzero value is copied at once into both decrease cells of the current row,
    ''' for example 15 becomes "15". A blank or zero value leaves them unchanged.
    ''' </summary>
    Private Sub _decreaseValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _decreaseValueTextBox.TextChanged
        If EditMode = EditModeKeys.設計内容の入力 Then
            Dim v As Integer = 0
            Integer.TryParse(_decreaseValueTextBox.Text, v)
            If v <> 0 Then
                _mainSheet(ColumnKeys.躯体天井高_低減値, _currentRow).Text = v.ToString("###")
                _mainSheet(ColumnKeys.最低部_内法高さ_低減値, _currentRow).Text = v.ToString("###")
            End If

        End If
    End Sub

    Protected Overrides Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        'do nothing
    End Sub

#End Region

    ''' <summary>
    ''' The dialog is disposed and the field reset, so GuideButtonClickEvent creates a new one on
    ''' its next click.
    ''' </summary>
    Private Sub _guideDialog_FormClose() Handles _guideDialog.FormClose
        _guideDialog.Dispose()
        _guideDialog = Nothing
    End Sub

    ''' <summary>
    ''' The sheet fills the panel, keeping its left offset as the margin on the right and at the
    ''' bottom. Example: a panel of 800×500 with the sheet at (5, 30) gives a sheet of 790×465.
    ''' </summary>
    Private Sub _workAreaPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        _mainSheet.Size = New Size(_baseWorkAreaPanel.Width - _mainSheet.Left * 2, _baseWorkAreaPanel.Height - _mainSheet.Top - _mainSheet.Left)
    End Sub
#End Region

End Class
End Namespace
