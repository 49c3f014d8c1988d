' Edits the long-term variability data of the active document in a grid (_mainSheet), where each
' registered design content takes a block of rows, one per floor layer, and the block's top row
' carries in its Tag the Group holding the units assigned to it. SetData fills the grid from the
' document's keyed values and recomputes the derived heights (Recalc) and summaries (GetSummary).
' SaveData and StorePage write the grid back to the document. RefreshPlanContentsItems rebuilds
' the list of row blocks and their merged cells, and RefreshGrouping then numbers the blocks and
' folds blocks with identical content into one document group. The EditMode setter switches
' between entry of a single free row, change of registered rows and group classification, and
' re-runs these steps in its own order. The flags _cancelRefreshSummary, _pageInitializing and
' _valueChangeEventCancel mute summary and recalculation work while the code itself writes many
' cells.
Option Strict Off
Option Explicit On

Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' Throughout the page a grid row's Tag is either Nothing or the Group that owns the block starting
''' at that row, and lower floor rows of a block keep a Nothing Tag; the loops below tell blocks
''' apart by this rule together with the 層数 cell of the top row.
''' </summary>
Public Class LongTermVariability
    Inherits LongTermWorkPageFormBase


    ''' <summary>
    ''' Grid column indexes used with the sheet's Cell, Range and Columns calls. None (-1) is not a
    ''' column; every other value is a real column index from 0 to 25. Because Visual Basic
    ''' identifiers are case-insensitive, the code's references to ColumnKeys.層NO resolve to 層No.
    ''' </summary>
    Private Enum ColumnKeys
        None = -1

        グループ = 0
        住戸選択ボタン = 1
        設計タイプ = 2
        層No = 3
        層数 = 4

        階高 = 5
        躯体天井高_対象住戸床レベル差 = 6
        躯体天井高_上階床レベル差 = 7
        躯体天井高_上階スラブ符号 = 8
        躯体天井高_上階床厚 = 9
        躯体天井高_設計値 = 10
        躯体天井高_低減値 = 11
        躯体天井高_表示値 = 12

        最低部_対象住戸床レベル差 = 13
        最低部_上階床レベル差 = 14
        最低部_上階梁スラブ符号 = 15
        最低部_上階梁成床厚 = 16
        最低部_内法高さ_設計値 = 17
        最低部_内法高さ_低減値 = 18
        最低部_内法高さ_表示値 = 19
        最低部_部分_梁 = 20
        最低部_部分_傾斜屋根 = 21
        最低部_部分_その他 = 22

        住戸専用部壁の有無 = 23
        住戸専用部柱の有無 = 24

        設計内容の要約 = 25
        ''' <summary>
        ''' max has the same index as 設計内容の要約, so a Range running from column 0 to max spans a whole
        ''' row, while SetCellLock's range to max - 1 stops just before the summary column.
        ''' </summary>
        max = 25
    End Enum

    ''' <summary>
    ''' One registered block of grid rows: TopRow to BottomRow inclusive, plus the Group stored in
    ''' the Tag of TopRow. The list of these is rebuilt from the grid by RefreshPlanContentsItems
    ''' and read by grouping, locking, deletion and floor-count changes.
    ''' </summary>
    Private Class PlanContentsItem
        Public TopRow As Integer = 0
        Public BottomRow As Integer = 0
        Public InputGroup As Group = Nothing

        ''' <summary>
        ''' BottomRow is derived from the floor count, so a block at row 4 with 3 floors covers rows
        ''' 4, 5 and 6; a count of 1 gives TopRow = BottomRow.
        ''' </summary>
        Public Sub New(ByVal row As Integer, ByVal rowCount As Integer, ByVal gp As Group)
            Me.TopRow = row
            Me.BottomRow = TopRow + rowCount - 1
            Me.InputGroup = gp
        End Sub
    End Class

    ''' <summary>
    ''' Blocks in top-to-bottom grid order; its order decides the group numbers RefreshGrouping
    ''' hands out, so it must be rebuilt after any row insert, removal or Tag change before grouping
    ''' is refreshed.
    ''' </summary>
    Private _planContentsItems As List(Of PlanContentsItem)

    Private _maxRows As Integer
    ''' <summary>
    ''' Row currently being entered in entry mode. ActivateFreeRow sets it to the first untagged row
    ''' that lies outside every block, or -1 if it finds none; a 層数 change in entry mode also moves
    ''' it to the edited row.
    ''' </summary>
    Private _currentRow As Integer
    ''' <summary>
    ''' While True, the sheet's ValueChanging and ValueChanged handlers return at once; it is raised
    ''' only around the bulk low-value writes in _decreaseValueTextBox_Validated, which then run
    ''' Recalc and RefreshSummary themselves.
    ''' </summary>
    Private _pageInitializing As Boolean
    ''' <summary>
    ''' While True, RefreshSummary does nothing and GetSummary returns an empty string; SetData
    ''' raises it while filling a block's floor rows so summaries are not computed from half-loaded
    ''' cells.
    ''' </summary>
    Private _cancelRefreshSummary As Boolean

    ''' <summary>
    ''' Exposes the page's working group list (one Group per registered grid block), which
    ''' RefreshGroupComboBox copies into the group combo box.
    ''' </summary>
    Public ReadOnly Property InputGroups() As GroupCollection
        Get
            Return Me._inputGroups
        End Get
    End Property

    ''' <summary>
    ''' Declared WithEvents so that _guideDialog_FormClose can dispose and release the dialog when
    ''' it closes.
    ''' </summary>
    Private WithEvents _guideDialog As Belsara.DialogObjects.RenewalInputGuideDialog
    ''' <summary>
    ''' Working groups for the grid blocks, separate from the document's Groups that RefreshGrouping
    ''' maintains; SaveData writes its Count as the stored number of design contents.
    ''' </summary>
    Private WithEvents _inputGroups As GroupCollection

    ''' <summary>
    ''' Snapshot of the grid values taken by SaveControlValues; IsEdited reports a change when the
    ''' current snapshot string differs from it.
    ''' </summary>
    Private _saveData As String
    ''' <summary>
    ''' Units chosen for the row being edited; OnInitializeRoomSelection and the unit-selection cell
    ''' use it to preselect those units in the room dialog.
    ''' </summary>
    Private _newGroupRoomList As List(Of DiagramRoom)
    ''' <summary>
    ''' While True, both sheet value handlers return at once; _mainSheet_CellNotify raises it while
    ''' it unticks the sibling part check boxes.
    ''' </summary>
    Private _valueChangeEventCancel As Boolean
    ''' <summary>
    ''' Group numbers whose rows changed in change mode on a document that has a receipt number;
    ''' ModiFyReasonInput attaches one modify reason to each of them and then empties the list.
    ''' </summary>
    Private _chgGrpList As List(Of Integer)

    Public Property GuideDialog() As Belsara.DialogObjects.RenewalInputGuideDialog
        Get
            Return Me._guideDialog
        End Get
        Set(ByVal value As Belsara.DialogObjects.RenewalInputGuideDialog)
            Me._guideDialog = value
        End Set
    End Property

    ''' <summary>
    ''' Parameterless constructor used by the form designer; it sets no document, so none of the
    ''' document-bound members can run on an instance built this way.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runtime constructor: InitializeComponent must run first because InitializeUnitFormRenewal
    ''' and the Tag assignments below work on the designer-created controls.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The page reads and writes through ActiveLongTermDocument, which is bound here to the
        ' document's LongTermVariability object; SetData, SaveData and the button handlers return
        ' early when it is Nothing.
        Me.ActiveLongTermDocument = Me._document.LongTermVariability
        Me._displayItemKey = WorkPageKeys.長期_可変性
        Me._planContentsItems = New List(Of PlanContentsItem)
        ' The working group collection is tied to the same document so the Groups it creates
        ' belong to it.
        Me._inputGroups = New GroupCollection(Me._document)
        Me._chgGrpList = New List(Of Integer)

        'ページの初期化
        Me.InitializeUnitFormRenewal(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)
        Me.InitializeControlDesignSettings(Me)
        Me.InitializeControlColorSettings()
        ' Load is handled so the container form is looked up only once the form is loaded, and
        ' Resize keeps the title label and work area sized to the client area.
        AddHandler Me.Load, AddressOf LongTermWorkPageFormBase_Load
        AddHandler Me.Resize, AddressOf Form_Resize

        '記載図書
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.躯体天井高一覧表

        root.SetHelpTopic(Me, HelpTopicIDs.長期可変性)
    End Sub


    ''' <summary>
    ''' Builds the header and footer controls in code. Each control's Location is computed from the
    ''' previous control's Right, Bottom, Top or Left, so they must be created in this order; the
    ''' work area panel passed in is then moved into a bordered base panel.
    ''' </summary>
    Protected Sub InitializeUnitFormRenewal(ByVal titleText As String, ByVal workAreaPanel As Panel)
        ' Form_Resize returns early while Initializing is True, so clearing it here lets later
        ' resizes reach the title label and base panel.
        Me.Initializing = False
        Me._titleText = titleText

        ' タイトルバー
        Me._titleLabel = New Label
        With Me._titleLabel
            .AutoSize = False
            .Text = " " + Me._titleText
            .BackColor = System.Drawing.SystemColors.Highlight
            .ForeColor = System.Drawing.SystemColors.HighlightText
            .Location = New Point(0, 0)
            ' A height of 0 makes the title take no vertical space, so the base work area placed
            ' at its Bottom starts at the top of the form; the EditMode setter also hides it.
            .Size = New Size(Me.ClientSize.Width, 0)
            .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            .Name = "_displayItemHeaderLabelTitle"
            .Visible = True
        End With
        Me.Controls.Add(Me._titleLabel)

        ' グループタイトル
        Me._groupTitleLabel = New Label
        With Me._groupTitleLabel
            .AutoSize = True
            .Text = "グループ:  "
            ' Vertical position is derived from the title label's bottom plus two control margins
            ' and three pixels; the combo box and buttons below are aligned against this label.
            .Location = New Point(ZALLALORConstants.FormMarginLeft, Me._titleLabel.Bottom + ZALLALORConstants.ControlMargin * 2 + 3)
            .TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            .Visible = True
        End With
        Me.Controls.Add(Me._groupTitleLabel)

        ' グループコンボボックス
        Me._groupComboBox = New ComboBox
        ' The combo box stays hidden until the EditMode setter shows it in group classification
        ' mode.
        With Me._groupComboBox
            .DrawMode = System.Windows.Forms.DrawMode.Normal
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Location = New Point(Me._groupTitleLabel.Right + ZALLALORConstants.ControlMargin, Me._groupTitleLabel.Top - 7)
            .Width = 74
            ' The later OwnerDrawFixed setting replaces the Normal one above, so items are painted
            ' by GroupComboBox_DrawItem with a fixed 18-pixel height.
            .DrawMode = DrawMode.OwnerDrawFixed
            .DropDownWidth = 350
            .ItemHeight = 18
            .MaxDropDownItems = 20
            .Visible = False
        End With

        Me.Controls.Add(Me._groupComboBox)
        AddHandler Me._groupComboBox.DrawItem, AddressOf GroupComboBox_DrawItem

        ' グループ前ボタン
        Me._previousGroupButton = New Button
        With Me._previousGroupButton
            .Text = ""
            .Image = My.Resources.GoToPrevious
            .Size = New Size(23, 23)
            .Location = New Point(Me._groupComboBox.Right, Me._groupComboBox.Top)
            .Visible = True
        End With
        Me.Controls.Add(Me._previousGroupButton)
        AddHandler Me._previousGroupButton.Click, AddressOf GroupNavigationButtonClickEvent

        ' グループ後ボタン
        Me._nextGroupButton = New Button
        With Me._nextGroupButton
            .Text = ""
            .Image = My.Resources.GoToNext
            .Size = New Size(23, 23)
            ' Placed one pixel left of the previous button's right edge so the two buttons share a
            ' border.
            .Location = New Point(Me._previousGroupButton.Right - 1, Me._previousGroupButton.Top)
            .Visible = True
        End With
        Me.Controls.Add(Me._nextGroupButton)
        AddHandler Me._nextGroupButton.Click, AddressOf GroupNavigationButtonClickEvent

        'グループタイトルラベル
        Me._summaryTitleLabel = New Label
        With Me._summaryTitleLabel
            .AutoSize = True
            .Text = "設計内容の要約:"
            .Location = New Point(Me._nextGroupButton.Right + ZALLALORConstants.ControlMargin, Me._groupTitleLabel.Top)
            .Visible = True
        End With
        Me.Controls.Add(Me._summaryTitleLabel)

        'グループタイトルテキストボックス
        Me._summaryTextBox = New TextBox
        With Me._summaryTextBox
            .Text = ""
            .Location = New Point(Me._summaryTitleLabel.Right + ZALLALORConstants.ControlMargin, Me._summaryTitleLabel.Top - 3)
            ' Width runs from the text box's own left edge to the form's right edge less one
            ' margin, and the right anchor keeps it stretching when the form is resized.
            .Size = New Size(Me.ClientSize.Width - .Location.X - ZALLALORConstants.ControlMargin, Me._groupComboBox.Height)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            .Visible = True
        End With
        Me.Controls.Add(Me._summaryTextBox)

        ' キャンセルボタン
        Me._cancelButton = New Button
        With Me._cancelButton
            .Text = "キャンセル"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth, ZALLALORConstants.ImageButtonHeight)
            ' The cancel button is placed first at the bottom-right corner; the register, remove,
            ' group-set and 4-4 copy buttons are all positioned from its Top or Left.
            .Location = New Point(Me.ClientSize.Width - Me._cancelButton.Width - ZALLALORConstants.FormMarginLeft, Me.ClientSize.Height - Me._cancelButton.Height - ZALLALORConstants.ControlMargin)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(Me._cancelButton)
        AddHandler Me._cancelButton.Click, AddressOf CancelButtonClickEvent

        ' 登録ボタン
        Me._registButton = New Button
        With Me._registButton
            .Image = My.Resources.Save
            .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            .Text = "登録..."
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)
            ' Sits immediately left of the cancel button with one control margin between them.
            .Location = New Point(Me._cancelButton.Left - .Size.Width - ZALLALORConstants.ControlMargin, Me._cancelButton.Top)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(Me._registButton)
        AddHandler Me._registButton.Click, AddressOf RegistButtonClickEvent

        ' 削除ボタン
        Me._removeButton = New Button
        With Me._removeButton
            .Image = My.Resources.Delete
            .Text = "設計内容を削除..."
            .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 50, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(ZALLALORConstants.FormMarginLeft, Me._cancelButton.Top)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(Me._removeButton)
        AddHandler Me._removeButton.Click, AddressOf RemoveButtonClickEvent

        ' グループ設定ボタン
        Me._setGroupButton = New Button
        With Me._setGroupButton
            .Image = My.Resources.Diagram_Grouping
            .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            .Text = "選択したグループを住戸に割り当てる"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 150, ZALLALORConstants.ImageButtonHeight)
            ' Placed at the right edge on the same line as the cancel and register buttons; the
            ' EditMode setter shows it only in group classification mode, where those two are
            ' hidden.
            .Location = New Point(Me.ClientSize.Width - .Width - ZALLALORConstants.FormMarginLeft, Me._cancelButton.Top)
            .Padding = New Padding(10, 0, 0, 0)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Visible = False
        End With
        Me.Controls.Add(Me._setGroupButton)
        AddHandler Me._setGroupButton.Click, AddressOf SetGroupButtonClickEvent

        ' 4-4更新対策の入力を反映するボタン
        Me._copy4_4Button = New Button
        With Me._copy4_4Button
            .Text = "4-4更新対策の入力を反映する"
            .Size = New Size(ZALLALORConstants.ImageButtonWidth + 80, ZALLALORConstants.ImageButtonHeight)
            .Location = New Point(Me._removeButton.Right + ZALLALORConstants.ControlMargin, Me._cancelButton.Top)
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            .Visible = True
        End With
        Me.Controls.Add(Me._copy4_4Button)
        AddHandler Me._copy4_4Button.Click, AddressOf Copy4_4ButtonClickEvent


        ' 基底ワークエリアパネル
        Me._baseWorkAreaPanel = New Panel
        With Me._baseWorkAreaPanel
            .BorderStyle = BorderStyle.FixedSingle
            .Location = New Point(0, Me._titleLabel.Bottom)
            .Visible = True
        End With
        Me.Controls.Add(Me._baseWorkAreaPanel)

        ' ワークエリアパネル
        workAreaPanel.Parent = Me._baseWorkAreaPanel
        workAreaPanel.Dock = DockStyle.Fill
        MyBase.DocumentWorkArea = workAreaPanel


        AddHandler MyBase.DocumentWorkArea.MouseEnter, AddressOf WorkAreaMouseEnterEvent
        AddHandler Me._baseWorkAreaPanel.Resize, AddressOf _workAreaPanel_Resize

        ' コントロールリストの生成
        Dim ctrl As Control
        ' Only direct children of the work area that are text boxes, combo boxes, check boxes,
        ' radio buttons or sheets are registered as input controls, and those whose Name starts
        ' with "_description" are excluded.
        For Each ctrl In MyBase.DocumentWorkArea.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Or TypeOf ctrl Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                If ctrl.Name.StartsWith("_description") = False Then
                    MyBase.InputControls.Add(ctrl)
                End If
            End If
        Next

        ' The two structure check boxes are added explicitly because the loop above looks only at
        ' the work area's direct children.
        MyBase.InputControls.Add(Me._structureCheckBox1)
        MyBase.InputControls.Add(Me._structureCheckBox2)

        ' Tab order is set after the input control list has been built.
        Me.InitializeTabIndex(Me)
    End Sub

    ''' <summary>
    ''' Loads the whole page from the document. It sets the flag check boxes and their visibility,
    ''' wipes the grid's values, borders, merges and row Tags, then rebuilds one block per stored
    ''' design content whose layer count is above zero. Stored entries with a zero or missing layer
    ''' count take no rows, so block positions can differ from stored indexes.
    ''' RefreshPlanContentsItems and RefreshGrouping must run afterwards to merge cells and number
    ''' the blocks.
    ''' </summary>
    Protected Sub SetData()
        Dim variabilityDoc As DocumentLongTermVariability = MyBase._document.LongTermVariability

        Dim notApplicable As Boolean = variabilityDoc.GetBoolValue(DocumentLongTermVariabilityKeys.該当なし)

        ' When 該当なし is stored the two structure boxes are forced off regardless of their stored
        ' values.
        Me._notApplicableCheckBox.Checked = notApplicable

        If notApplicable = False Then
            Me._structureCheckBox1.Checked = variabilityDoc.GetBoolValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上)
            Me._structureCheckBox2.Checked = variabilityDoc.GetBoolValue(DocumentLongTermVariabilityKeys.ただし書き規定を適用)
        Else
            Me._structureCheckBox1.Checked = False
            Me._structureCheckBox2.Checked = False
        End If

        variabilityDoc = Nothing

        ' Documents with TimingOfApplication below 4 hide the second structure check box and
        ' shrink the structure group box from 70 to 40 pixels, while the header label 2 is shown
        ' only in that case.
        If MyBase._root.ActiveDocument.Properties.TimingOfApplication < 4 Then
            Me._structureCheckBox2.Visible = False
            Me._structureGroupBox.Height = 40

            Me._displayItemHeaderLabel2.Visible = True
        Else
            Me._structureCheckBox2.Visible = True
            Me._structureGroupBox.Height = 70

            Me._displayItemHeaderLabel2.Visible = False
        End If

        ' The working groups are rebuilt from scratch below, so they are cleared first to avoid
        ' duplicates on repeated refreshes.
        Me._inputGroups.Clear()
        If Me.ActiveLongTermDocument Is Nothing Then
            Return
        End If

        Dim lvDoc As DocumentLongTermVariability = Me.ActiveLongTermDocument
        ' The caller's Redraw state is kept and restored after the loop, so nested callers that
        ' already turned drawing off are not switched back on.
        Dim redraw As Boolean = _mainSheet.Redraw
        Me._mainSheet.Redraw = False

        'まず具体的な値をすべて白紙に戻す

        'クリア
        Dim clearRange As New GrapeCity.Win.ElTabelleSheet.Range(0, 0, ColumnKeys.max, Me._mainSheet.Rows.Count - 1)
        Me._mainSheet.Clear(clearRange, GrapeCity.Win.ElTabelleSheet.DataTransferMode.Values)

        Me._mainSheet.SetBorder(clearRange, New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Empty, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.None), GrapeCity.Win.ElTabelleSheet.Borders.All Or _
                    GrapeCity.Win.ElTabelleSheet.Borders.Horizontal Or GrapeCity.Win.ElTabelleSheet.Borders.Vertical)

        'セル結合の解除
        Me._mainSheet.UnMerge(clearRange)

        ' Row Tags are reset so no Group from a previous load is left on a row the new data does
        ' not reach.
        For i As Integer = 0 To Me._mainSheet.MaxRows - 1
            Me._mainSheet.Rows(i).Tag = Nothing
        Next

        '低減値
        Dim temp As String = ""
        ' The stored 低減値 wins; without one the application default is used.
        If lvDoc.TryGetValue(DocumentLongTermVariabilityKeys.低減値, temp) Then
            Me._decreaseValueTextBox.Text = temp
        Else
            Me._decreaseValueTextBox.Text = Me._root.AppConfig.DefaultRenewalDecreaseValue
        End If

        ' The text box Tag keeps the loaded value as a baseline so _decreaseValueTextBox_Validated
        ' prompts only when the user actually changes it.
        Me._decreaseValueTextBox.Tag = Me._decreaseValueTextBox.Text

        Dim topRow As Integer = 0

        ' Number of stored design contents; each index i is read through GetDataKey, and topRow
        ' only advances by the floor counts of the entries that are loaded.
        Dim count As Integer = lvDoc.GetIntValue(DocumentLongTermVariabilityKeys.設計内容数)

        For i As Integer = 0 To count - 1

            Dim floorCount As Integer = lvDoc.GetIntValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.層数))

            If floorCount > 0 Then

                ' Grows the sheet when a block would pass the last row: with topRow 8, floorCount
                ' 3 and MaxRows 10, the last needed row is 10, which is past 9, so MaxRows becomes
                ' 11.
                If topRow + floorCount - 1 > Me._mainSheet.MaxRows - 1 Then
                    Me._mainSheet.MaxRows = topRow + floorCount
                End If

                ' Both Text and Value are set because other members read the 層数 cell through Text
                ' and CInt it, while value snapshots and change events work on Value.
                Me._mainSheet(ColumnKeys.層数, topRow).Text = floorCount.ToString()
                Me._mainSheet(ColumnKeys.層数, topRow).Value = floorCount.ToString()

                ' The second range covers 設計タイプ through 層数 and so includes the first; together
                ' they make the type, layer number and layer count cells of the top row read-only.
                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.層NO, topRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.層数, topRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                ' Every column from 階高 to max is enabled for all floor rows of the block, then the
                ' computed design, display and summary columns are disabled again.
                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.階高, topRow, ColumnKeys.max, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, True)
                '計算値セルは入力を許可しない
                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.躯体天井高_設計値, topRow, ColumnKeys.躯体天井高_設計値, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.躯体天井高_表示値, topRow, ColumnKeys.躯体天井高_表示値, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.最低部_内法高さ_設計値, topRow, ColumnKeys.最低部_内法高さ_設計値, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.最低部_内法高さ_表示値, topRow, ColumnKeys.最低部_内法高さ_表示値, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                Me._mainSheet.SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, topRow, ColumnKeys.設計内容の要約, topRow + floorCount - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                ' Each loaded block gets a new working group, stored on the top row's Tag; this
                ' Tag is what marks the row as the start of a block.
                Dim gp As Group = Me._inputGroups.Add()

                Me._mainSheet.Rows(topRow).Tag = gp

                ' The group's Tag keeps the stored last group number as text.
                gp.Tag = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最終グループ番号)).ToString()


                ' 住戸Key is a comma-separated list of room keys; entries that are not integers or
                ' are not present in the diagram's Rooms are skipped, so "12,x,40" with no room 40
                ' leaves only room 12 in the group.
                Dim rinKeys As String = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.住戸Key))
                Dim values() As String = rinKeys.Split(","c)

                Dim k As Integer, unitkey As Integer

                For k = 0 To values.Count() - 1
                    unitkey = 0
                    If Integer.TryParse(values(k), unitkey) Then
                        If Me._root.ActiveDocument.DiagramRoot.Rooms.Contains(unitkey) Then
                            gp.UnitList.Add(Me._root.ActiveDocument.DiagramRoot.Rooms(unitkey))
                        End If
                    End If
                Next


                ' The design type name is shown on the top row only; SaveData later rebuilds it
                ' from the units' plan type names.
                Me._mainSheet(ColumnKeys.設計タイプ, topRow).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.タイプ名)).ToString()
                ' Records whether a summary was stored at all; when none was, the computed summary
                ' is adopted below even if it differs from the empty stored text.
                Dim containsKey As Boolean = lvDoc.BaseContainsKey(CInt(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.設計内容の要約)))
                gp.Summary = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.設計内容の要約)).ToString()
                Me._mainSheet(ColumnKeys.設計内容の要約, topRow).Text = gp.Summary

                ' Summary refreshes are muted while floor cells are filled and Recalc runs per
                ' floor.
                Me._cancelRefreshSummary = True
                For j As Integer = 0 To floorCount - 1
                    ' Multi-floor blocks number their rows 1 to n in the 層No column; a
                    ' single-floor block shows "-" instead.
                    If floorCount > 1 Then
                        Me._mainSheet(ColumnKeys.層NO, topRow + j).Text = (j + 1).ToString()
                    Else
                        Me._mainSheet(ColumnKeys.層NO, topRow + j).Text = "-"
                    End If

                    '階高
                    Me._mainSheet(ColumnKeys.階高, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.階高, j))
                    '対象住戸の床レベル差躯体天井
                    Me._mainSheet(ColumnKeys.躯体天井高_対象住戸床レベル差, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_対象住戸床レベル差, j))
                    '上階床レベル差
                    Me._mainSheet(ColumnKeys.躯体天井高_上階床レベル差, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_上階床レベル差, j))
                    '上階スラブ符号
                    Me._mainSheet(ColumnKeys.躯体天井高_上階スラブ符号, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_上階スラブ符号, j))
                    '上階床厚
                    Me._mainSheet(ColumnKeys.躯体天井高_上階床厚, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_上階床厚, j))
                    '設計値
                    Me._mainSheet(ColumnKeys.躯体天井高_設計値, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_設計値, j))
                    '低減値
                    Me._mainSheet(ColumnKeys.躯体天井高_低減値, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.躯体天井高_低減値, j))


                    '対象住戸の床レベル差最低部室
                    Me._mainSheet(ColumnKeys.最低部_対象住戸床レベル差, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_対象住戸床レベル差, j))
                    '上階床レベル差
                    Me._mainSheet(ColumnKeys.最低部_上階床レベル差, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_上階床レベル差, j))
                    '上階梁スラブ符号
                    Me._mainSheet(ColumnKeys.最低部_上階梁スラブ符号, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_上階スラブ符号, j)).ToString()
                    '上階梁成床厚
                    Me._mainSheet(ColumnKeys.最低部_上階梁成床厚, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_上階梁成床厚, j))
                    '内方高さ_設計値
                    Me._mainSheet(ColumnKeys.最低部_内法高さ_設計値, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_内法高さ_設計値, j))
                    '内方高さ_低減値
                    Me._mainSheet(ColumnKeys.最低部_内法高さ_低減値, topRow + j).Text = lvDoc.GetValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_内法高さ_低減値, j))

                    ' Part check boxes are only ticked when the stored flag is True; since the
                    ' grid was cleared above, an absent flag leaves the box cleared.
                    If lvDoc.GetBoolValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_部位_梁, j)) = True Then
                        Me._mainSheet(ColumnKeys.最低部_部分_梁, topRow + j).Value = True
                    End If
                    If lvDoc.GetBoolValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_部位_傾斜屋根, j)) = True Then
                        Me._mainSheet(ColumnKeys.最低部_部分_傾斜屋根, topRow + j).Value = True
                    End If
                    If lvDoc.GetBoolValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.最低部室_部位_その他, j)) = True Then
                        Me._mainSheet(ColumnKeys.最低部_部分_その他, topRow + j).Value = True
                    End If

                    ' The design and display values are recalculated from the loaded inputs rather
                    ' than taken from the stored display values, which SetData does not read.
                    Me.Recalc(topRow + j)
                Next

                '住戸専用部 壁の有無
                If lvDoc.GetBoolValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.住戸専用部_壁の有無, 0)) = True Then
                    Me._mainSheet(ColumnKeys.住戸専用部壁の有無, topRow).Value = True
                End If
                '住戸専用部 柱の有無
                If lvDoc.GetBoolValue(lvDoc.GetDataKey(i, DocumentLongTermVariabilityKeys.住戸専用部_柱の有無, 0)) = True Then
                    Me._mainSheet(ColumnKeys.住戸専用部柱の有無, topRow).Value = True
                End If

                ' Re-enabled before GetSummary, which would otherwise return an empty string.
                Me._cancelRefreshSummary = False

                '要約
                Dim compSummary As String = Me.GetSummary(topRow)
                If gp.Summary = compSummary Or containsKey = False Then
                    gp.Summary = compSummary
                    gp.RenameSummaryFlag = False
                    Me.RefreshSummary(topRow)
                Else
                    gp.RenameSummaryFlag = True
                End If

                ' The next block starts straight after this one's last floor row.
                topRow += floorCount

            End If

        Next

        ' Rows below the last loaded block must not carry a Group, or later loops would treat them
        ' as blocks.
        For i As Integer = topRow To Me._mainSheet.Rows.Count - 1
            Me._mainSheet.Rows(i).Tag = Nothing
        Next
        Me._mainSheet.Redraw = redraw

        'マンション管理法、説明書に関する項目の設定
        Me.LoadDescription(Me._descriptionPanel, MyBase._document.LongTermVariability)

        '全ての行に天井高一覧表が必要な場合

        If MyBase._root.ActiveDocument.GetEnableLongTermInputCeilingSheet() > 0 Then

            If Me._descriptionCheckBox2.Checked = False Then
                Me._descriptionCheckBox2.Checked = True
            End If
            Me._descriptionCheckBox2.Enabled = False
        Else
            Me._descriptionCheckBox2.Enabled = True
        End If

        lvDoc = Nothing

    End Sub

    ''' <summary>
    ''' Writes grid blocks into the document's data dictionary. With the default -1 the dictionary
    ''' is cleared and every block from row 0 down is written; with a row index only the block at
    ''' that row is written, under the stored index equal to the number of tagged rows above it.
    ''' Blocks whose group has no units are not written, and the stored index only advances for
    ''' written blocks.
    ''' </summary>
    Private Sub SaveData(Optional ByVal saveRow As Integer = -1)
        If Me.ActiveLongTermDocument Is Nothing Then
            Return
        End If

        Dim longTermDocumentVariability As DocumentLongTermVariability = Me.ActiveLongTermDocument

        Dim topRow, bottomRow, i, j, row As Integer
        Dim flCount As Integer

        'キー情報
        row = 0
        ' Full saves start from an empty dictionary so entries of removed blocks disappear.
        If saveRow = -1 Then
            longTermDocumentVariability.DataDictionary.Clear()
        Else

            ' Counts tagged rows above saveRow to find the stored index: with Tags on rows 0 and 3
            ' and saveRow 5, row becomes 2.
            For i = 0 To saveRow - 1
                If Not Me._mainSheet.Rows(i).Tag Is Nothing Then
                    row += 1

                End If
            Next


        End If

        ' A full save scans every grid row; a single-row save scans just saveRow.
        topRow = If(saveRow = -1, 0, saveRow)
        bottomRow = If(saveRow = -1, Me._mainSheet.Rows.Count - 1, saveRow)

        longTermDocumentVariability.SetValue(DocumentLongTermVariabilityKeys.低減値, Me._decreaseValueTextBox.Text)
        ' The stored count is the number of working groups, including any whose unit list is empty
        ' and is therefore not written below.
        longTermDocumentVariability.SetValue(DocumentLongTermVariabilityKeys.設計内容数, Me._inputGroups.Count.ToString())

        i = topRow
        ' The scan jumps over a written block's floor rows; rows whose group has no units, and
        ' untagged rows, advance by one.
        While i <= bottomRow
            If Not Me._mainSheet.Rows(i).Tag Is Nothing Then
                Dim gp As Group = CType(Me._mainSheet.Rows(i).Tag, Group)

                If gp.UnitList.Count > 0 Then

                    Dim temp As String = ""
                    Dim ro As DiagramRoom
                    ' Room keys are joined with commas, the format SetData splits when it reloads
                    ' the units.
                    For Each ro In gp.UnitList

                        If temp.Length > 0 Then
                            temp += ","
                        End If
                        temp += ro.Key.ToString()

                    Next
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.住戸Key), temp)
                    ' The stored last group number is the text RefreshGrouping wrote into the グループ
                    ' column.
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最終グループ番号), Me._mainSheet.Cell(ColumnKeys.グループ, i).Text)
                    Dim planTypeNames As New List(Of String)
                    Dim planTypeName As String = ""
                    ' Plan type names are collected in unit order with duplicates dropped, for
                    ' example units of types A, B, A give "A,B"; if reading them throws, the 設計タイプ
                    ' cell text is stored instead.
                    Try

                        For Each ro In gp.UnitList
                            If planTypeNames.Contains(ro.PlanTypeName) = False Then
                                planTypeNames.Add(ro.PlanTypeName)
                                If planTypeName.Length > 0 Then
                                    planTypeName += ","
                                End If
                                planTypeName += ro.PlanTypeName
                            End If
                        Next

                    Catch ex As Exception
                        planTypeName = Me._mainSheet.Cell(ColumnKeys.設計タイプ, i).Text
                    End Try
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.タイプ名), planTypeName)

                    ' The 層数 text must be a number here, since CInt throws on other text.
                    flCount = CInt(Me._mainSheet.Cell(ColumnKeys.層数, i).Text)
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.層数), flCount.ToString())
                    ' The row number is stored one-based, so grid row 0 is saved as "1".
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.行番号), (i + 1).ToString())

                    ' An empty summary removes the key, so on the next SetData containsKey is
                    ' False and the summary is regenerated from the grid.
                    If Me._mainSheet.Cell(ColumnKeys.設計内容の要約, i).Text.Length > 0 Then
                        longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.設計内容の要約), Me._mainSheet.Cell(ColumnKeys.設計内容の要約, i).Text)
                    Else
                        longTermDocumentVariability.RemoveValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.設計内容の要約))
                    End If

                    ' Groups whose summary is not user-renamed pick up the current summary cell
                    ' text.
                    If gp.RenameSummaryFlag = False Then
                        gp.Summary = Me._mainSheet.Cell(ColumnKeys.設計内容の要約, i).Text
                    End If

                    '階高

                    For j = 0 To flCount - 1

                        ' 階高 is tested through Value being Nothing, while the other inputs are
                        ' tested by the length of their Text.
                        If Not Me._mainSheet.Cell(ColumnKeys.階高, i + j).Value Is Nothing Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.階高, j), Me._mainSheet.Cell(ColumnKeys.階高, i + j).Text)
                        End If
                        '対象住戸の床レベル差躯体天井
                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_対象住戸床レベル差, i + j).Text.Length > 0 Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_対象住戸床レベル差, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_対象住戸床レベル差, i + j).Text)
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階床レベル差, i + j).Text.Length > 0 Then
                            '上階床レベル差
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_上階床レベル差, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階床レベル差, i + j).Text)
                        End If
                        ' The two slab symbol columns remove their key when empty; the other
                        ' per-floor inputs are simply not written when empty.
                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階スラブ符号, i + j).Text.Length > 0 Then
                            '上階スラブ符号

                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_上階スラブ符号, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階スラブ符号, i + j).Text)
                        Else
                            longTermDocumentVariability.RemoveValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_上階スラブ符号, j))
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階床厚, i + j).Text.Length > 0 Then
                            '上階床厚
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_上階床厚, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_上階床厚, i + j).Text)
                        End If
                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_設計値, i + j).Text.Length > 0 Then
                            '設計値
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_設計値, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_設計値, i + j).Text)
                        End If
                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_低減値, i + j).Text.Length > 0 Then
                            '低減値
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_低減値, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_低減値, i + j).Text)
                        End If

                        ' The computed display value is stored alongside the inputs although
                        ' SetData recomputes it with Recalc on load.
                        If Me._mainSheet.Cell(ColumnKeys.躯体天井高_表示値, i + j).Text.Length > 0 Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.躯体天井高_表示値, j), Me._mainSheet.Cell(ColumnKeys.躯体天井高_表示値, i + j).Text)
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.最低部_対象住戸床レベル差, i + j).Text.Length > 0 Then
                            '対象住戸の床レベル差最低部室
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_対象住戸床レベル差, j), Me._mainSheet.Cell(ColumnKeys.最低部_対象住戸床レベル差, i + j).Text)
                        End If
                        If Me._mainSheet.Cell(ColumnKeys.最低部_上階床レベル差, i + j).Text.Length > 0 Then
                            '上階床レベル差最低部室
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_上階床レベル差, j), Me._mainSheet.Cell(ColumnKeys.最低部_上階床レベル差, i + j).Text)

                        End If
                        If Me._mainSheet.Cell(ColumnKeys.最低部_上階梁スラブ符号, i + j).Text.Length > 0 Then
                            '上階梁スラブ符号
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_上階スラブ符号, j), Me._mainSheet.Cell(ColumnKeys.最低部_上階梁スラブ符号, i + j).Text)
                        Else
                            longTermDocumentVariability.RemoveValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_上階スラブ符号, j))
                        End If


                        If Me._mainSheet.Cell(ColumnKeys.最低部_上階梁成床厚, i + j).Text.Length > 0 Then
                            '上階梁成床厚
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_上階梁成床厚, j), Me._mainSheet.Cell(ColumnKeys.最低部_上階梁成床厚, i + j).Text)
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_設計値, i + j).Text.Length > 0 Then
                            '内法高さ_設計値
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_内法高さ_設計値, j), Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_設計値, i + j).Text)
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_低減値, i + j).Text.Length > 0 Then
                            '内法高さ_低減値
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_内法高さ_低減値, j), Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_低減値, i + j).Text)
                        End If

                        If Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_表示値, i + j).Text.Length > 0 Then
                            '内法高さ_表示
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_内法高さ_表示値, j), Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_表示値, i + j).Text)
                        End If

                        ' Check box cells are read as integers, and only a ticked box (1) stores
                        ' True; unticked boxes store nothing.
                        If CInt(Me._mainSheet.Cell(ColumnKeys.最低部_部分_梁, i + j).Value) = 1 Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_部位_梁, j), Boolean.TrueString)
                        End If

                        If CInt(Me._mainSheet.Cell(ColumnKeys.最低部_部分_傾斜屋根, i + j).Value) = 1 Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_部位_傾斜屋根, j), Boolean.TrueString)
                        End If

                        If CInt(Me._mainSheet.Cell(ColumnKeys.最低部_部分_その他, i + j).Value) = 1 Then
                            longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.最低部室_部位_その他, j), Boolean.TrueString)
                        End If

                    Next

                    '住戸専用部 壁の有無
                    If CInt(Me._mainSheet.Cell(ColumnKeys.住戸専用部壁の有無, i).Value) = 1 Then
                        longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.住戸専用部_壁の有無, 0), Boolean.TrueString)
                    End If
                    '住戸専用部 柱の有無
                    If CInt(Me._mainSheet.Cell(ColumnKeys.住戸専用部柱の有無, i).Value) = 1 Then
                        longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.住戸専用部_柱の有無, 0), Boolean.TrueString)
                    End If

                    ' Skips the floor rows of the block just written and moves the stored index on
                    ' by one.
                    i += flCount
                    row += 1
                Else
                    i += 1

                End If
            Else
                i += 1
            End If
        End While

        '全ての行に天井高一覧表が必要な場合

        If MyBase._root.ActiveDocument.GetEnableLongTermInputCeilingSheet() > 0 Then

            If Me._descriptionCheckBox2.Checked = False Then
                Me._descriptionCheckBox2.Checked = True
            End If
            Me._descriptionCheckBox2.Enabled = False
        Else
            Me._descriptionCheckBox2.Enabled = True
        End If
        'マンション管理法、説明書に関する項目の保存
        Me.SaveDescription(Me._descriptionPanel, Me.ActiveLongTermDocument)

        longTermDocumentVariability = Nothing


    End Sub

    ''' <summary>
    ''' Saves the whole page into the document. The base StorePage runs first and can set
    ''' CancelStorePage; plan type names are refreshed before that flag is checked.
    ''' </summary>
    Public Overrides Sub StorePage()

        ' The base implementation runs before anything on this page is written.
        MyBase.StorePage()

        ' 棟情報のグループ内容を更新する.
        Me.RefreshPlanTypeNames()

        If MyBase.CancelStorePage = True Then Return

        Dim doc As DocumentLongTermVariability = MyBase._document.LongTermVariability

        ' The document is cleared and refilled by SaveData, so the flag keys that Clear removed
        ' are written again afterwards.
        doc.Clear()
        Me.SaveData()


        ' 該当なし and the two structure flags are exclusive: when 該当なし is ticked only it is stored.
        If Me._notApplicableCheckBox.Checked Then
            doc.SetValue(DocumentLongTermVariabilityKeys.該当なし, Boolean.TrueString)
        Else
            If Me._structureCheckBox1.Checked Then
                doc.SetValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上, Boolean.TrueString)
            End If
            If Me._structureCheckBox2.Checked Then
                doc.SetValue(DocumentLongTermVariabilityKeys.ただし書き規定を適用, Boolean.TrueString)
            End If
        End If

        doc = Nothing
        ' Description items are saved last, after the grid and flag data.
        Me.SaveDescription(Me._descriptionPanel, MyBase._document.LongTermVariability)


    End Sub

    ''' <summary>
    ''' Writes only the 該当なし and structure flags into the document, removing each key when its box
    ''' is unticked, and leaves the grid data alone. The EditMode setter calls it before SetData
    ''' reloads the page so the current box states survive the reload.
    ''' </summary>
    Public Sub UpdateInputSaveData()

        Dim doc As DocumentLongTermVariability = MyBase._document.LongTermVariability

        If Me._notApplicableCheckBox.Checked Then
            doc.SetValue(DocumentLongTermVariabilityKeys.該当なし, Boolean.TrueString)
        Else
            doc.RemoveValue(DocumentLongTermVariabilityKeys.該当なし)
            If Me._structureCheckBox1.Checked Then
                doc.SetValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上, Boolean.TrueString)
            Else
                doc.RemoveValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上)
            End If
            If Me._structureCheckBox2.Checked Then
                doc.SetValue(DocumentLongTermVariabilityKeys.ただし書き規定を適用, Boolean.TrueString)
            Else
                doc.RemoveValue(DocumentLongTermVariabilityKeys.ただし書き規定を適用)
            End If
        End If

        doc = Nothing


    End Sub

    ''' <summary>
    ''' Resets the page: runs the base reset, scrolls the work area to the top and lays the block
    ''' panels out again.
    ''' </summary>
    Public Overrides Sub ResetPage()

        MyBase.ResetPage()

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        ' コントロールの表示状態は可能な限りの初期化を済ませる.
        Me.RefreshVisibleState()


    End Sub

    ''' <summary>
    ''' Rebuilds the page from the document in dependency order: SetData fills the grid and row
    ''' Tags, RefreshPlanContentsItems derives the blocks from them, RefreshGrouping numbers the
    ''' blocks, and the container's group list is refreshed with those numbers.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        Me.SetData()

        Me.RefreshPlanContentsItems()
        Me.RefreshGrouping()

        Me.ContainerForm.RefreshGroupList()

        ' Assigning the current mode to itself re-runs the EditMode setter, which redoes the
        ' per-mode locking, active row and button states for the freshly loaded grid; in entry
        ' mode that setter calls SetData once more.
        Me.EditMode = Me.EditMode

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        ' コントロールの表示状態は可能な限りの初期化を済ませる.
        Me.RefreshVisibleState()

        ' Reconnects the description panel after the reload.
        Me.ConnectDescription(Me._descriptionPanel)
    End Sub

    ''' <summary>
    ''' On close the description panel is released and its items saved into the document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()

        MyBase.WorkPageClosing()

        Me.ReleaseDescription(Me._descriptionPanel)
        Me.SaveDescription(Me._descriptionPanel, MyBase._document.LongTermVariability)

    End Sub

    Private Sub InitializeControlColorSettings()
        ' 各コントロールのカラーを設定する.
        Dim rankables() As Control = New Control() {Me._displayItemHeaderLabel1, Me._displayItemHeaderLabel2}
        ' Header labels 1 and 2 are passed as the first control set and header label 1 alone as
        ' the second set to the long-term color settings.
        Dim newables() As Control = New Control() {Me._headerLabel1}

        Me.InitializeLongTermColorSettings(rankables, newables)
    End Sub

    ''' <summary>
    ''' Reports unsaved grid changes by comparing a fresh value snapshot of the sheet with the one
    ''' taken by SaveControlValues.
    ''' </summary>
    Public Overrides Function IsEdited() As Boolean

        Dim data As String = ConvertControlValueToObject(Me._mainSheet).ToString()

        Return data <> Me._saveData

    End Function

    Public Overrides Sub SaveControlValues()
        ' Taking the snapshot marks the current grid state as saved for IsEdited; callers take it
        ' after loading, registering, saving or cancelling.
        Me._saveData = ConvertControlValueToObject(Me._mainSheet).ToString()
    End Sub

    ''' <summary>
    ''' Returns a new Group added to the Groups of a freshly created variability document for the
    ''' same document, not to the page's working groups or active document.
    ''' </summary>
    Protected Function GetTemporaryGroup() As Group
        Dim doc As New DocumentLongTermVariability(Me._document)
        Return doc.Groups.Add
    End Function

    ''' <summary>
    ''' Drops grid rows whose Tag is a Group with no units. After a RemoveRow the row index is not
    ''' advanced, so the row that moved up into that position is checked next; the loop ends once
    ''' the index passes the last row.
    ''' </summary>
    Private Sub RemoveEmptyRows()
        Try
            With Me._mainSheet
                ' Drawing is turned off while rows are removed and switched back on at the end.
                .Redraw = False

                Dim row As Integer = 0
                Dim gp As Group
                Do
                    ' Untagged rows and rows whose Tag is something other than a Group are left in
                    ' place.
                    If Me._mainSheet.Rows(row).Tag Is Nothing OrElse Me._mainSheet.Rows(row).Tag Is Nothing = False AndAlso TypeOf Me._mainSheet.Rows(row).Tag Is Group = False Then
                        row += 1
                    ElseIf Me._mainSheet.Rows(row).Tag Is Nothing = False AndAlso TypeOf Me._mainSheet.Rows(row).Tag Is Group Then
                        gp = CType(Me._mainSheet.Rows(row).Tag, Group)
                        If gp.UnitList.Count = 0 Then
                            .RemoveRow(row)
                        Else
                            row += 1
                        End If
                    End If
                Loop Until row > .MaxRows - 1

                .Redraw = True
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In change mode on a document with a receipt number, asks for a modify reason and adds it to
    ''' every document group whose number is in _chgGrpList, then empties that list. Returns False
    ''' only when the reason dialog is not confirmed, which makes the save in RegistButtonClickEvent
    ''' stop; in every other case it returns True.
    ''' </summary>
    Private Function ModiFyReasonInput() As Boolean

        Dim m As GroupModifyReasonKeys = GroupModifyReasonKeys.None
        Dim os As String = ""

        If _document.Properties.ReceiptNumber.Length > 0 AndAlso Me.EditMode = EditModeKeys.設計内容の変更 Then

            Dim diag As New GroupModifyReasonDialog

            diag.ModifyReason = GroupModifyReasonKeys.None
            diag.OtherText = ""

            ' Any result other than OK aborts without touching the groups; the dialog is disposed
            ' on this path too.
            If diag.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                m = GroupModifyReasonKeys.None
                os = ""
                diag.Dispose()
                Return False
            Else
                m = diag.ModifyReason
                os = diag.OtherText
            End If
            diag.Dispose()
            diag = Nothing

            ' One reason record, with the same reason and other text, is added to each changed
            ' group; a group number that matches several document groups adds a record to each of
            ' them.
            If Me._chgGrpList.Count > 0 Then
                For Each k As Integer In Me._chgGrpList
                    For Each gp As Group In Me._document.LongTermVariability.Groups
                        If gp.Number = k Then
                            Dim mdl As GroupModifyReason = gp.ModifyReasons.Add()
                            mdl.ModifyReason = m
                            mdl.OtherText = os
                        End If
                    Next
                Next
            End If
            ' The list is emptied whenever the dialog was confirmed, so the next save only reports
            ' groups changed after this point.
            Me._chgGrpList.Clear()
        End If

        Return True

    End Function

    Private Function InputDataChk() As Boolean
        Dim errFlg As Boolean = False
        With Me._mainSheet
            Dim pageEnabled As Boolean
            For i As Integer = 0 To .MaxRows - 1
                ' グループ毎のコメントの入力が無ければ抜ける
                If .Cell(ColumnKeys.グループ, i).Text.Length <= 0 Then
                    Exit For
                End If
                pageEnabled = False
                Select Case MyBase.ContainerForm.EditMode
                    Case EditModeKeys.設計内容の入力
                        pageEnabled = .Cell(ColumnKeys.住戸選択ボタン, i).Enabled
                    Case EditModeKeys.設計内容の変更
                        pageEnabled = True
                End Select

                If pageEnabled = True Then
                    If IsNumeric(.Cell(ColumnKeys.躯体天井高_表示値, i).Text) = True And IsNumeric(.Cell(ColumnKeys.最低部_内法高さ_表示値, i).Text) = True Then
                        If CDec(.Cell(ColumnKeys.躯体天井高_表示値, i).Text) < CDec(.Cell(ColumnKeys.最低部_内法高さ_表示値, i).Text) Then
                            errFlg = True
                            .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.躯体天井高_表示値, i)
                            Exit For
                        End If
                    End If

                End If

            Next
        End With

        Return errFlg

    End Function

    Private Function InputDataEqualsChk() As Boolean

        If Me._cancelRefreshSummary Then
            Exit Function
        End If

        Dim errFlg As Boolean = False

        With Me._mainSheet
            Dim pageEnabled As Boolean
            For i As Integer = 0 To .MaxRows - 1
                ' グループ毎のコメントの入力が有る行のみ
                If .Cell(ColumnKeys.グループ, i).Text.Length > 0 Then
                    pageEnabled = False
                    Select Case MyBase.ContainerForm.EditMode
                        Case EditModeKeys.設計内容の入力
                            pageEnabled = .Cell(ColumnKeys.住戸選択ボタン, i).Enabled
                        Case EditModeKeys.設計内容の変更
                            pageEnabled = True
                    End Select

                    If pageEnabled = True Then
                        If IsNumeric(.Cell(ColumnKeys.躯体天井高_表示値, i).Text) = True And IsNumeric(.Cell(ColumnKeys.最低部_内法高さ_表示値, i).Text) = True Then
                            If CDec(.Cell(ColumnKeys.躯体天井高_表示値, i).Text) = CDec(.Cell(ColumnKeys.最低部_内法高さ_表示値, i).Text) Then
                                errFlg = True
                                Exit For
                            End If
                        End If

                    End If
                End If

            Next
        End With
        Return errFlg


    End Function

    Private Function MaxLowPartsCheack() As Boolean
        Dim ChkFlg As Boolean = False
        Dim pageEnabled As Boolean
        Dim ii As Integer
        With Me._mainSheet
            For i As Integer = 0 To .MaxRows - 1
                ' グループ毎のコメントの入力が無ければ抜ける
                If .Cell(ColumnKeys.グループ, i).Text.Length <= 0 Then
                    Exit For
                End If
                pageEnabled = False
                Select Case MyBase.ContainerForm.EditMode
                    Case EditModeKeys.設計内容の入力
                        pageEnabled = .Cell(ColumnKeys.住戸選択ボタン, i).Enabled
                    Case EditModeKeys.設計内容の変更
                        pageEnabled = True
                End Select

                If pageEnabled = True Then
                    If IsNumeric(.Cell(ColumnKeys.最低部_内法高さ_表示値, i).Text) = True Then
                        ChkFlg = True
                        ' リニューアル部位チェック
                        For ii = ColumnKeys.最低部_部分_梁 To ColumnKeys.最低部_部分_その他
                            If CBool(.Cell(ii, i).Value) Then
                                ChkFlg = False
                                Exit For
                            End If
                        Next
                        If ChkFlg = True Then
                            .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.最低部_部分_梁, i)
                            Exit For
                        End If
                    End If
                End If

            Next
        End With

        Return ChkFlg
    End Function

    ''' <summary>
    ''' Maps a 4-4 renewal data key onto the matching variability key. None, 設計内容数 and 低減値 map
    ''' directly; every other key is split arithmetically, after subtracting 100, into an index (per
    ''' 200), a page index (per 40) and an offset within the page, and rebuilt from 1000 with the
    ''' same index and page index. Offsets of 3 and of 18 or more give None, so those keys are not
    ''' copied.
    ''' </summary>
    Private Function ConvertDocumentKey4_4ToVariability(ByVal targetKey As DocumentUnitRenewalKeys) As DocumentLongTermVariabilityKeys
        Select Case targetKey
            Case DocumentUnitRenewalKeys.None
                Return DocumentLongTermVariabilityKeys.None

            Case DocumentUnitRenewalKeys.設計内容数
                Return DocumentLongTermVariabilityKeys.設計内容数

            Case DocumentUnitRenewalKeys.低減値
                Return DocumentLongTermVariabilityKeys.低減値

        End Select


        Dim index As Integer = 0
        Dim indexLength As Integer = 0
        Dim pageIndex As Integer = 0

        ' Worked example: key 345 becomes 245, index 245 \ 200 = 1, remainder 45, page index 45 \
        ' 40 = 1, offset 5, so the result is 1000 + 200 + 40 + 5 = 1245.
        Dim keyvalue As Integer = CInt(targetKey)

        keyvalue -= 100
        index = keyvalue \ 200

        keyvalue = keyvalue Mod 200

        pageIndex = keyvalue \ 40
        keyvalue = keyvalue Mod 40

        indexLength = keyvalue
        If indexLength >= 18 Then
            Return DocumentLongTermVariabilityKeys.None
        End If

        If indexLength = 3 Then
            Return DocumentLongTermVariabilityKeys.None
        End If
        Dim m As DocumentLongTermVariabilityKeys = CType((1000 + (index * 200) + (pageIndex * 40) + indexLength), DocumentLongTermVariabilityKeys)


        Return m

    End Function

    ''' <summary>
    ''' Lays out the block panels below the 該当なし check box. Only the structure block is a candidate
    ''' and it is shown only when 該当なし is unticked; every other Panel in the work area whose Name
    ''' contains "_block" is hidden.
    ''' </summary>
    Private Sub RefreshVisibleState()
        ' Does nothing while the page is being reset.
        If Me.PageResetting Then Return

        Dim visibleControls As New List(Of Control)

        Dim notApplicableChecked As Boolean = Me._notApplicableCheckBox.Checked

        ' Unticking the structure boxes raises their CheckedChanged events, which call this method
        ' again before the current call finishes its layout.
        If Me._notApplicableCheckBox.Checked Then
            '  該当なしが選択された場合.
            Me._structureCheckBox1.Checked = False
            Me._structureCheckBox2.Checked = False
        End If

        If notApplicableChecked = False Then
            visibleControls.Add(Me._block_structurePanel)
        End If

        ' Layout is suspended while panels move and resumed with a layout pass at the end.
        Me.SuspendLayout()

        ' Visible blocks are stacked from the bottom of the 該当なし check box downwards, each
        ' starting where the previous one ends.
        Dim top As Integer = Me._notApplicableCheckBox.Bottom

        For Each ctrl As Control In visibleControls

            ctrl.Visible = True
            ctrl.Location = New Point(0, top)
            top = ctrl.Bottom
        Next

        ' 表示対象外のブロックパネルを非表示にする.
        For Each ctrl As Control In Me._workAreaPanel.Controls
            If TypeOf ctrl Is Panel AndAlso ctrl.Name.IndexOf("_block") >= 0 AndAlso visibleControls.Contains(ctrl) = False Then
                ctrl.Visible = False
            End If
        Next
        Me.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' Recomputes the derived cells of one grid row. Each input is read with Decimal.TryParse, so
    ''' blank or non-numeric text counts as 0. 躯体天井高 design = 階高 + target floor level difference -
    ''' upper floor thickness - upper floor level difference, and its display value is design - 低減値
    ''' when that is positive. The 最低部 design uses the same 階高 with its own level differences and
    ''' beam depth.
    ''' </summary>
    Private Sub Recalc(ByVal row As Integer)
        Dim redraw As Boolean
        With Me._mainSheet
            redraw = .Redraw
            .Redraw = False

            Dim ceil, f1, f2, f3, f4, f5 As Decimal

            f1 = 0D

            Decimal.TryParse(.Cell(ColumnKeys.階高, row).Text, f1)

            '=> 躯体天井高
            '表示値
            If f1 = 0D Then
                .Cell(ColumnKeys.躯体天井高_設計値, row).Text = ""
                .Cell(ColumnKeys.躯体天井高_表示値, row).Text = ""

            Else

                f3 = 0D

                Decimal.TryParse(.Cell(ColumnKeys.躯体天井高_対象住戸床レベル差, row).Text, f3)

                f5 = 0D
                Decimal.TryParse(.Cell(ColumnKeys.躯体天井高_上階床厚, row).Text, f5)

                f4 = 0D
                Decimal.TryParse(.Cell(ColumnKeys.躯体天井高_上階床レベル差, row).Text, f4)

                ' Worked example: 階高 2800, level difference 0, floor thickness 200, upper level
                ' difference 50 gives a design value of 2550; with 低減値 10 the display value
                ' becomes 2540.
                ceil = f1 + f3 - f5 - f4
                .Cell(ColumnKeys.躯体天井高_設計値, row).Text = (ceil).ToString()

                f2 = 0D
                Decimal.TryParse(.Cell(ColumnKeys.躯体天井高_低減値, row).Text, f2)

                ' A zero or negative display value is shown as blank instead of a number.
                If (ceil - f2) > 0 Then
                    .Cell(ColumnKeys.躯体天井高_表示値, row).Text = (ceil - f2).ToString
                Else
                    .Cell(ColumnKeys.躯体天井高_表示値, row).Text = ""

                End If
            End If

            '=> 最低部室
            f3 = 0D
            Decimal.TryParse(.Cell(ColumnKeys.最低部_対象住戸床レベル差, row).Text, f3)
            f4 = 0D
            Decimal.TryParse(.Cell(ColumnKeys.最低部_上階床レベル差, row).Text, f4)
            f5 = 0D
            Decimal.TryParse(.Cell(ColumnKeys.最低部_上階梁成床厚, row).Text, f5)
            ' The 最低部 values are blanked only when all three of its own inputs are 0 or blank;
            ' otherwise they are computed even if 階高 is 0.
            If f3 = 0D And f4 = 0D And f5 = 0D Then
                .Cell(ColumnKeys.最低部_内法高さ_設計値, row).Text = ""
                .Cell(ColumnKeys.最低部_内法高さ_表示値, row).Text = ""

            Else

                ' Worked example: 階高 2800, target level difference 0, upper level difference 50,
                ' beam depth 500 gives 2250; with a 低減値 of 10 the display value is 2240. f5 is
                ' reused below to hold that 低減値.
                ceil = f1 + f3 - f4 - f5
                .Cell(ColumnKeys.最低部_内法高さ_設計値, row).Text = (ceil).ToString()

                f5 = 0D
                Decimal.TryParse(.Cell(ColumnKeys.最低部_内法高さ_低減値, row).Text, f5)

                If (ceil - f5) > 0 Then
                    .Cell(ColumnKeys.最低部_内法高さ_表示値, row).Text = (ceil - f5).ToString
                Else
                    .Cell(ColumnKeys.最低部_内法高さ_表示値, row).Text = ""

                End If
            End If

            ' Restores the caller's Redraw state so calls made inside bulk updates keep drawing
            ' off.
            .Redraw = redraw
        End With
    End Sub
    ''' <summary>
    ''' Rewrites only the stored タイプ名 of each block from the plan type names of its units, walking
    ''' the grid the same way SaveData does so the stored indexes line up with what SaveData wrote.
    ''' </summary>
    Private Sub RefreshPlanTypeNames()
        If Me.ActiveLongTermDocument Is Nothing Then
            Return
        End If

        Dim longTermDocumentVariability As DocumentLongTermVariability = Me.ActiveLongTermDocument

        Dim i, row As Integer
        Dim flCount As Integer

        'キー情報
        row = 0

        i = 0
        ' Tagged rows whose group has units advance by the block's floor count and the stored
        ' index; all other rows advance by one.
        Do Until i > Me._mainSheet.Rows.Count - 1
            If Not Me._mainSheet.Rows(i).Tag Is Nothing Then
                Dim gp As Group = CType(Me._mainSheet.Rows(i).Tag, Group)
                If gp.UnitList.Count > 0 Then

                    Dim planTypeNames As New List(Of String)
                    Dim planTypeName As String = ""
                    ' On any exception while reading plan type names, the 設計タイプ cell text is
                    ' stored instead.
                    Try

                        For Each ro As DiagramRoom In gp.UnitList
                            If planTypeNames.Contains(ro.PlanTypeName) = False Then
                                planTypeNames.Add(ro.PlanTypeName)
                                If planTypeName.Length > 0 Then
                                    planTypeName += ","
                                End If
                                planTypeName += ro.PlanTypeName
                            End If
                        Next

                    Catch ex As Exception
                        planTypeName = Me._mainSheet.Cell(ColumnKeys.設計タイプ, i).Text
                    End Try
                    longTermDocumentVariability.SetValue(longTermDocumentVariability.GetDataKey(row, DocumentLongTermVariabilityKeys.タイプ名), planTypeName)

                    ' The 層数 text of the top row must be numeric here, since CInt throws on other
                    ' text.
                    flCount = CInt(Me._mainSheet.Cell(ColumnKeys.層数, i).Text)
                    i += flCount
                    row += 1

                Else
                    i += 1

                End If
            Else
                i += 1
            End If
        Loop

        longTermDocumentVariability = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds _planContentsItems from the grid and redoes the per-block merged cells and borders.
    ''' A row starts a block when its Tag is set and its 層数 is above zero; the block's per-block
    ''' columns are merged across its floor rows and the scan jumps past it. Any other row has its
    ''' block columns unmerged and the scan moves on by one. For example, Tags on rows 0 (2 floors)
    ''' and 2 (1 floor) give blocks 0..1 and 2..2.
    ''' </summary>
    Private Sub RefreshPlanContentsItems()
        Me._planContentsItems.Clear()
        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            .Redraw = False
            Dim topRow As Integer = 0
            Dim flCount As Integer = 0

            Dim gp As Group


            ' All borders are removed and the グループ column unmerged before the blocks are drawn
            ' again, so blocks that moved or shrank leave no stale lines.
            .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, 0, ColumnKeys.max, .MaxRows - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Empty, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.None), GrapeCity.Win.ElTabelleSheet.Borders.All Or _
             GrapeCity.Win.ElTabelleSheet.Borders.Horizontal Or GrapeCity.Win.ElTabelleSheet.Borders.Vertical)

            .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, 0, ColumnKeys.グループ, .MaxRows - 1))

            Do Until topRow > .MaxRows - 1
                flCount = 0
                ' A blank 層数 counts as 0 floors, so that row is treated as a non-block row.
                If .Cell(ColumnKeys.層数, topRow).Text <> "" Then
                    flCount = CInt(.Cell(ColumnKeys.層数, topRow).Text)
                End If

                If Not .Rows(topRow).Tag Is Nothing AndAlso flCount > 0 Then
                    gp = CType(.Rows(topRow).Tag, Group)

                    Me._planContentsItems.Add(New PlanContentsItem(topRow, flCount, CType(.Rows(topRow).Tag, Group)))

                    ' Group number, unit-selection button, type, layer count, wall, column and
                    ' summary hold one value per block and are merged over its floors; the
                    ' per-floor height columns stay separate.
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, topRow, ColumnKeys.グループ, topRow + flCount - 1))
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, topRow, ColumnKeys.住戸選択ボタン, topRow + flCount - 1))
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.設計タイプ, topRow + flCount - 1))
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層数, topRow, ColumnKeys.層数, topRow + flCount - 1))

                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部壁の有無, topRow, ColumnKeys.住戸専用部壁の有無, topRow + flCount - 1))
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部柱の有無, topRow, ColumnKeys.住戸専用部柱の有無, topRow + flCount - 1))
                    .Merge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, topRow, ColumnKeys.設計内容の要約, topRow + flCount - 1))

                    ' A thin black line is drawn above and below each block, across every column,
                    ' to separate blocks visually.
                    .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(0, topRow, ColumnKeys.max, topRow + flCount - 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.OutsideHorizontal)

                    topRow += flCount

                Else
                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, topRow, ColumnKeys.グループ, topRow))

                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, topRow, ColumnKeys.住戸選択ボタン, topRow))
                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.設計タイプ, topRow))
                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層数, topRow, ColumnKeys.層数, topRow))

                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部壁の有無, topRow, ColumnKeys.住戸専用部壁の有無, topRow))
                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸専用部柱の有無, topRow, ColumnKeys.住戸専用部柱の有無, topRow))
                    .UnMerge(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, topRow, ColumnKeys.設計内容の要約, topRow))

                    topRow += 1
                End If
            Loop
            .Redraw = redraw
        End With


    End Sub
    ''' <summary>
    ''' Numbers the blocks and mirrors them into the document's Groups. Blocks are numbered 1, 2,
    ''' ... in grid order, but a later block whose GetRowValue string equals an earlier one's gets
    ''' the same number and color and its units join that group. For blocks A, B, C where A and C
    ''' have the same content: A and C become 1, B becomes 2, and the document ends up with two
    ''' groups, the first holding A's and C's units.
    ''' </summary>
    Private Sub RefreshGrouping()
        Dim newPlanContentsItems As New List(Of PlanContentsItem)
        ' With no blocks every document group is removed.
        If Me._planContentsItems.Count = 0 Then
            Me._activeLongTermDocument.Groups.Clear()
            Return
        End If

        Dim index As Integer
        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            .Redraw = False

            Dim docGroup As Group

            index = 0
            For Each planContentsItem As PlanContentsItem In Me._planContentsItems
                ' Blocks already folded into an earlier group are skipped, so each number is
                ' handed out only once.
                If newPlanContentsItems.Contains(planContentsItem) = False Then
                    newPlanContentsItems.Add(planContentsItem)

                    Dim rowValue As String = Me.GetRowValue(planContentsItem.TopRow)

                    index += 1
                    .Cell(ColumnKeys.グループ, planContentsItem.TopRow).Text = index.ToString()
                    ' The group color is looked up by group number, and the text is white on dark
                    ' colors and black otherwise.
                    .Cell(ColumnKeys.グループ, planContentsItem.TopRow).BackColor = MyBase._root.AppConfig.GroupColorInformations.Item(index).DisplayColor
                    .Cell(ColumnKeys.グループ, planContentsItem.TopRow).ForeColor = If(ZALLALORConstants.IsDark(.Cell(ColumnKeys.グループ, planContentsItem.TopRow).BackColor), Color.White, Color.Black)
                    .Cell(ColumnKeys.グループ, planContentsItem.TopRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.All)
                    .Cell(ColumnKeys.グループ, planContentsItem.TopRow).Enabled = True

                    docGroup = Nothing
                    ' Existing document groups are reused by position, and a new active group is
                    ' added only when there are more numbers than groups.
                    If index <= Me._activeLongTermDocument.Groups.Count Then
                        docGroup = Me._activeLongTermDocument.Groups.ItemAt(index - 1)
                    Else
                        docGroup = Me._activeLongTermDocument.Groups.Add
                        docGroup.SetActiveStatus()
                    End If

                    ' Each document group's units are rebuilt from scratch from its blocks' units,
                    ' without duplicates.
                    docGroup.UnitList.Clear()
                    docGroup.Summary = planContentsItem.InputGroup.Summary
                    ' The working group records the number it was given so other code can map it
                    ' to the document group.
                    planContentsItem.InputGroup.ArrangedGroupNumber = index

                    For Each unit As DiagramRoom In planContentsItem.InputGroup.UnitList
                        If docGroup.UnitList.Contains(unit) = False Then
                            docGroup.UnitList.Add(unit)
                        End If
                    Next
                    For Each pci As PlanContentsItem In Me._planContentsItems
                        If pci Is planContentsItem = False AndAlso newPlanContentsItems.Contains(pci) = False Then
                            ' A block with the same content string takes this group's number,
                            ' color and units and is marked handled.
                            If Me.GetRowValue(pci.TopRow) = rowValue Then
                                .Cell(ColumnKeys.グループ, pci.TopRow).Text = index.ToString()
                                .Cell(ColumnKeys.グループ, pci.TopRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.All)
                                .Cell(ColumnKeys.グループ, pci.TopRow).BackColor = MyBase._root.AppConfig.GroupColorInformations.Item(index).DisplayColor
                                .Cell(ColumnKeys.グループ, pci.TopRow).ForeColor = If(ZALLALORConstants.IsDark(.Cell(ColumnKeys.グループ, pci.TopRow).BackColor), Color.White, Color.Black)
                                .Cell(ColumnKeys.グループ, pci.TopRow).Enabled = True
                                newPlanContentsItems.Add(pci)
                                pci.InputGroup.ArrangedGroupNumber = index
                                For Each unit As DiagramRoom In pci.InputGroup.UnitList
                                    If docGroup.UnitList.Contains(unit) = False Then
                                        docGroup.UnitList.Add(unit)
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Document groups beyond the last number handed out are removed from the end.
            Do While Me._activeLongTermDocument.Groups.Count > index

                Me._activeLongTermDocument.Groups.RemoveAt(Me._activeLongTermDocument.Groups.Count - 1)
            Loop


            .Redraw = redraw
        End With

    End Sub

    ''' <summary>
    ''' Builds the comparison string RefreshGrouping uses to decide that two blocks have the same
    ''' content. For each floor it appends the 躯体天井高 display value, then either four zeros when the
    ''' 最低部 display value is blank or equal to the ceiling value, or that value plus the three part
    ''' flags as 0/1, then the wall and column flags. Floors are joined by commas.
    ''' </summary>
    Private Function GetRowValue(ByVal row As Integer) As String
        Dim rowValue As String = ""
        Dim flCount As Integer

        With Me._mainSheet

            ' A blank 層数 counts as a single floor.
            flCount = 1
            If .Cell(ColumnKeys.層数, row).Text <> "" Then
                flCount = CInt(.Cell(ColumnKeys.層数, row).Text)
            End If
            Dim ceiling As String
            For index As Integer = 0 To flCount - 1
                If rowValue <> "" Then
                    rowValue += ","
                End If
                rowValue += .Cell(ColumnKeys.躯体天井高_表示値, row + index).Text
                rowValue += ","

                ceiling = ""
                If .Cell(ColumnKeys.最低部_内法高さ_表示値, row + index).Text = "" Then
                    ceiling = "same"
                Else
                    ceiling = If(.Cell(ColumnKeys.躯体天井高_表示値, row + index).Text = .Cell(ColumnKeys.最低部_内法高さ_表示値, row + index).Text, "same", "")
                End If

                ' Worked example for one floor with ceiling 2540, blank 最低部 value and only the
                ' wall box ticked: "2540," then "0,0,0,0", then ",1", ",0", giving
                ' "2540,0,0,0,0,1,0".
                If ceiling = "same" Then
                    rowValue += "0"
                    rowValue += ","
                    rowValue += "0"
                    rowValue += ","
                    rowValue += "0"
                    rowValue += ","
                    rowValue += "0"
                Else
                    rowValue += .Cell(ColumnKeys.最低部_内法高さ_表示値, row + index).Text
                    rowValue += ","
                    rowValue += CInt(.Cell(ColumnKeys.最低部_部分_梁, row + index).Value).ToString()
                    rowValue += ","
                    rowValue += CInt(.Cell(ColumnKeys.最低部_部分_傾斜屋根, row + index).Value).ToString()
                    rowValue += ","
                    rowValue += CInt(.Cell(ColumnKeys.最低部_部分_その他, row + index).Value).ToString()

                End If

                rowValue += ","
                ' CInt of an empty check box Value yields 0, so unset boxes compare equal to
                ' unticked ones.
                rowValue += CInt(.Cell(ColumnKeys.住戸専用部壁の有無, row + index).Value).ToString()
                rowValue += ","
                rowValue += CInt(.Cell(ColumnKeys.住戸専用部柱の有無, row + index).Value).ToString()

            Next

        End With

        Return rowValue
    End Function
    ''' <summary>
    ''' Writes the computed summary into the 設計内容の要約 cell of one row, unless the row's group has a
    ''' user-renamed summary; rows without a Group Tag are always refreshed. It does nothing while
    ''' _cancelRefreshSummary is set.
    ''' </summary>
    Private Sub RefreshSummary(ByVal row As Integer)
        If Me._cancelRefreshSummary Then
            Return
        End If
        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            .Redraw = False

            Dim summary As String = ""

            Dim gp As Group = TryCast(Me._mainSheet.Rows(row).Tag, Group)

            If gp Is Nothing OrElse gp.RenameSummaryFlag = False Then
                summary = Me.GetSummary(row)
                .Cell(ColumnKeys.設計内容の要約, row).Text = summary
            End If

            .Redraw = redraw
        End With

    End Sub

    ''' <summary>
    ''' Builds the summary text of one row, in this order: 躯体天井高 display value, 最低部 display value,
    ''' then 梁, 傾斜屋根 and その他 for ticked part boxes, then 壁有 and 柱有, joined with ", ". For example
    ''' ceiling 2540, low part 2240, the beam box and the wall box ticked give "2540, 2240, 梁, 壁有".
    ''' </summary>
    Private Function GetSummary(ByVal row As Integer) As String
        If Me._cancelRefreshSummary Then
            Return ""
        End If

        Dim summary As String
        Dim currentCell As GrapeCity.Win.ElTabelleSheet.Cell

        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            summary = ""


            currentCell = Nothing
            ' For each source column the active cell object is used when the active position is
            ' that column of this row, otherwise the sheet cell at that position is read.
            If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.躯体天井高_表示値 Then
                currentCell = .ActiveCell
            Else
                currentCell = .Cell(ColumnKeys.躯体天井高_表示値, row)
            End If

            If currentCell.Text.Length > 0 Then
                summary += currentCell.Text
            End If

            Dim ceil_ceil As String = currentCell.Text
            If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.最低部_内法高さ_表示値 Then
                currentCell = .ActiveCell
            Else
                currentCell = .Cell(ColumnKeys.最低部_内法高さ_表示値, row)
            End If
            Dim ceil_low As Boolean = ceil_ceil = currentCell.Text

            Dim same As Boolean = False
            If same = False Then

                If currentCell.Text.Length > 0 Then
                    If summary.Length > 0 Then
                        summary += ", "
                    End If
                    summary += currentCell.Text
                End If

                If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.最低部_部分_梁 Then
                    currentCell = .ActiveCell
                Else
                    currentCell = .Cell(ColumnKeys.最低部_部分_梁, row)
                End If

                ' A check box Value is converted to an integer and used as a Boolean, so any
                ' non-zero value counts as ticked.
                If CInt(currentCell.Value) Then
                    If summary.Length > 0 Then
                        summary += ", "
                    End If
                    summary += "梁"
                End If

                If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.最低部_部分_傾斜屋根 Then
                    currentCell = .ActiveCell
                Else
                    currentCell = .Cell(ColumnKeys.最低部_部分_傾斜屋根, row)
                End If
                If CInt(currentCell.Value) Then
                    If summary.Length > 0 Then
                        summary += ", "
                    End If
                    summary += "傾斜屋根"
                End If

                If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.最低部_部分_その他 Then
                    currentCell = .ActiveCell
                Else
                    currentCell = .Cell(ColumnKeys.最低部_部分_その他, row)
                End If
                If CInt(currentCell.Value) Then
                    If summary.Length > 0 Then
                        summary += ", "
                    End If
                    summary += "その他"
                End If
            End If


            If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.住戸専用部壁の有無 Then
                currentCell = .ActiveCell
            Else
                currentCell = .Cell(ColumnKeys.住戸専用部壁の有無, row)
            End If
            If CInt(currentCell.Value) Then
                If summary.Length > 0 Then
                    summary += ", "
                End If
                summary += "壁有"
            End If

            If .ActivePosition.Row = row And .ActivePosition.Column = ColumnKeys.住戸専用部柱の有無 Then
                currentCell = .ActiveCell
            Else
                currentCell = .Cell(ColumnKeys.住戸専用部柱の有無, row)
            End If
            If CInt(currentCell.Value) Then
                If summary.Length > 0 Then
                    summary += ", "
                End If
                summary += "柱有"
            End If

            .Redraw = redraw
        End With

        Return summary
    End Function

    Private Function DuplicationCheck(Optional ByVal currentRow As Integer = -1) As Boolean

        Dim i As Integer
        Dim row, last As Integer

        row = 0
        last = 0
        If currentRow = -1 Then
            row = 0
            last = Me._inputGroups.Count - 1
        Else
            row = currentRow
            last = currentRow
        End If

        For i = row To last
            If Me._currentRow > 0 Or (Me._currentRow = -1 And Me._mainSheet.Rows(i).Tag Is Nothing = False) Then
                Dim current As String
                Dim base As String
                Dim j As Integer

                current = Me.GetGroupString(i)

                For j = 0 To Me._mainSheet.Rows.Count - 1
                    If j <> i Then
                        If Me._mainSheet.Rows(j).Tag Is Nothing = False Then
                            base = Me.GetGroupString(j)
                            If current = base Then
                                MessageBox.Show("No." + (i + 1).ToString() + "と、" + "No." + (j + 1).ToString() + "の設計内容が重複しているため登録できません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return False
                            End If
                        End If
                    End If
                Next
            End If
        Next

        Return True
    End Function

    Private Function GetGroupString(ByVal baseRow As Integer) As String
        Dim rowStr As String = ""
        Dim rowCount As Integer
        Dim col As Integer
        Dim i As Integer

        With Me._mainSheet
            rowCount = 1
            Integer.TryParse(.Cell(ColumnKeys.層数, baseRow).Text, rowCount)


            For i = baseRow To baseRow + rowCount - 1
                For col = 4 To 25
                    If rowStr.Length > 0 Then
                        rowStr += ","
                    End If
                    If TypeOf (.Cell(col, i).Editor) Is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor _
                                     Or TypeOf (.Cell(col, i).Editor) Is GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor Then
                        rowStr += .Cell(col, i).Text
                    ElseIf TypeOf (.Cell(col, i).Editor) Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
                        If Not .Cell(col, i).Value Is Nothing Then
                            rowStr += CStr(.Cell(col, i).Value).ToString()
                        End If
                    End If
                Next
            Next
        End With
        Return rowStr
    End Function

    ''' <summary>
    ''' Paints one group entry: a 50-pixel swatch in the group's color with the text before the
    ''' first tab of the group's ToString centered on it, and, in the drop-down list (not the edit
    ''' portion), the text after the tab to the right of the swatch.
    ''' </summary>
    Protected Overrides Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' A negative index comes with an empty combo box and there is nothing to draw.
        If e.Index < 0 Then
            Return
        End If

        Dim itemGroup As Group = CType(Me._groupComboBox.Items(e.Index), Group)

        Dim lengthOfGroup As Integer = 50

        Dim col As Color = itemGroup.GroupColor

        Dim rct As Rectangle = e.Bounds
        Dim s() As String = itemGroup.ToString().Split(CChar(vbTab))

        rct.Width = CType(lengthOfGroup - 1, Integer)
        rct.Height = rct.Height - 3
        rct.Y = rct.Y + 1
        e.DrawBackground()

        Using br As New SolidBrush(col)
            e.Graphics.FillRectangle(br, rct)
            e.Graphics.DrawRectangle(System.Drawing.Pens.Black, rct)

            Dim sz As SizeF = e.Graphics.MeasureString(s(0), Me._groupComboBox.Font)
            ' The swatch label is drawn in highlight text on dark colors and in control text
            ' otherwise; its position is centered within the 50-pixel swatch and the item height.
            e.Graphics.DrawString(s(0), Me._groupComboBox.Font, (If(ZALLALORConstants.IsDark(col), System.Drawing.SystemBrushes.HighlightText, System.Drawing.SystemBrushes.ControlText)), e.Bounds.Left + (lengthOfGroup - CType(sz.Width, Long)) \ 2, e.Bounds.Top + (e.Bounds.Height - CType(sz.Height, Long)) \ 2 + 1)
            If (e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit Then
                ' The description part needs a tab in the group's ToString text, since it reads
                ' the second split element.
                e.Graphics.DrawString(s(1), Me._groupComboBox.Font, CType(IIf((e.State And DrawItemState.Selected) > 0, System.Drawing.SystemBrushes.HighlightText, SystemBrushes.ControlText), Brush), e.Bounds.X + lengthOfGroup + 2, e.Bounds.Top + (e.Bounds.Height - CType(sz.Height, Long)) \ 2 + 1)
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Moves the group combo box selection one step back or forward; it does nothing at either end.
    ''' When the first item is reached, focus goes to the previous button if there is more than one
    ''' item; when the last is reached, focus goes to the previous button if it is enabled,
    ''' otherwise to the combo box.
    ''' </summary>
    Protected Sub GroupNavigationButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me._groupComboBox Is Nothing Then
            If sender Is Me._previousGroupButton Then
                ' 一つ前のグループに移動する.

                If Me._groupComboBox.SelectedIndex > 0 Then
                    With Me._groupComboBox
                        .SelectedIndex -= 1
                        If .SelectedIndex = 0 Then
                            If .Items.Count > 1 Then
                                Me._previousGroupButton.Focus()
                            Else
                                .Focus()
                            End If
                        End If
                    End With
                End If

            ElseIf sender Is Me._nextGroupButton Then
                ' 一つ後のグループに移動する.

                If Me._groupComboBox.SelectedIndex < Me._groupComboBox.Items.Count - 1 Then
                    With Me._groupComboBox
                        .SelectedIndex += 1
                        If .SelectedIndex = .Items.Count - 1 Then
                            If Me._previousGroupButton.Enabled Then
                                Me._previousGroupButton.Focus()
                            Else
                                .Focus()
                            End If
                        End If
                    End With
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Refills the group combo box with the page's working groups in their collection order.
    ''' </summary>
    Public Overrides Sub RefreshGroupComboBox()

        With Me._groupComboBox.Items
            Dim gp As Group

            .Clear()

            For Each gp In Me.InputGroups
                .Add(gp)
            Next
        End With

    End Sub

    ''' <summary>
    ''' Sets which parts of the page show when it is activated. The list panel is hidden below
    ''' TimingOfApplication 4; from 4 up it is shown when the 4-4 evaluation item is not selected,
    ''' and, when it is selected, only if the application building has base key 128 and 区分所有住宅の該当
    ''' equals Boolean.FalseString. The structure 2 message label uses that last, full condition.
    ''' </summary>
    Public Overrides Sub SetVisibleActivatingPage(ByVal visible As Boolean)
        If Me._root.ActiveDocument.Properties.TimingOfApplication >= 4 Then
            If Me._document.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4).Selected Then
                If Me._document.ApplicationBuilding.BaseContainsKey(128) AndAlso Me._document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当) = Boolean.FalseString Then
                    Me._listWorkAreaPanel.Visible = True
                Else
                    Me._listWorkAreaPanel.Visible = False
                End If

            Else
                Me._listWorkAreaPanel.Visible = True
            End If
        Else
            Me._listWorkAreaPanel.Visible = False
        End If
        If Me._root.ActiveDocument.Properties.TimingOfApplication >= 4 AndAlso Me._document.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4).Selected AndAlso Me._document.ApplicationBuilding.BaseContainsKey(128) AndAlso Me._document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当) = Boolean.FalseString Then
            Me._structure2MessageLabel.Visible = True
        Else
            Me._structure2MessageLabel.Visible = False
        End If

        ' Every column from 最低部_対象住戸床レベル差 to 住戸専用部柱の有無 is hidden whenever this runs.
        For key As ColumnKeys = ColumnKeys.最低部_対象住戸床レベル差 To ColumnKeys.住戸専用部柱の有無
            If Not Me._mainSheet.Columns(key).Hidden Then
                Me._mainSheet.Columns(key).Hidden = True
            End If
        Next

        Me._cancelButton.Visible = visible
        Me._registButton.Visible = visible
        Me._removeButton.Visible = visible
        Me._copy4_4Button.Visible = visible

        ' The button visibility is remembered so the EditMode setter can reapply it when it
        ' switches modes.
        Me._visibleGroupButton = visible
    End Sub
    ''' <summary>
    ''' Removes the working groups with the given numbers and then clears the Tag of every row whose
    ''' Group is no longer in the collection, so those rows stop being treated as block starts.
    ''' </summary>
    Public Overrides Sub PerformGroupOptimizationSub(ByVal keys As List(Of Integer))
        Dim gpnum As Integer
        Dim row As Integer
        Dim gp As Group
        For Each gpnum In keys
            If Me._inputGroups.Contains(gpnum) Then
                Me._inputGroups.Remove(gpnum)
            End If


            For row = 0 To Me._mainSheet.MaxRows - 1
                If Me._mainSheet.Rows(row).Tag Is Nothing = False Then
                    gp = TryCast(Me._mainSheet.Rows(row).Tag, Group)
                    If gp Is Nothing = False Then
                        If Not Me._inputGroups.Contains(gp) Then
                            Me._mainSheet.Rows(row).Tag = Nothing
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Switching the mode reloads or relocks the grid and sets buttons and layout. Entry mode
    ''' reloads from the document and opens a free row; change mode keeps the grid, relocks the
    ''' registered blocks and activates the first one; group classification mode fills the group
    ''' combo box and shows the group-setting button. Each mode except classification takes a new
    ''' value snapshot, so IsEdited starts from False.
    ''' </summary>
    Public Overrides Property EditMode() As EditModeKeys
        Get

            Return MyBase.EditMode
        End Get
        Set(ByVal value As EditModeKeys)
            ' A page just made (still without a mode) holds no ticks yet: its boxes are loaded by SetData.
            Dim hasTicks As Boolean = MyBase.EditMode <> EditModeKeys.None
            MyBase.EditMode = value

            Select Case value
                Case Is = EditModeKeys.設計内容の入力
                    Me._mainSheet.Redraw = False


                    ' Flag check boxes are written to the document before SetData reloads them, so
                    ' their current states are kept.
                    If hasTicks Then Me.UpdateInputSaveData()


                    Me.SetData()

                    Me.RefreshPlanContentsItems()
                    Me.RefreshGrouping()


                    ' Opens the first free row for entry after the blocks have been rebuilt, since
                    ' it relies on _planContentsItems.
                    Me.ActivateFreeRow()
                    Me._mainSheet.Redraw = True

                    Me.SaveControlValues()
                    Me._mainSheet.Focus()

                    Me._modifyMessageLabel.Visible = False

                    Me._registButton.Text = "設計内容を登録..."
                    Me._registButton.Enabled = True
                    ' Removing is disabled in entry mode; RemoveButtonClickEvent acts only in
                    ' change mode.
                    Me._removeButton.Enabled = False
                    Me._cancelButton.Enabled = True
                    Me._copy4_4Button.Enabled = True
                    Me._registButton.Visible = Me._visibleGroupButton
                    Me._cancelButton.Visible = Me._visibleGroupButton
                    Me._removeButton.Visible = Me._visibleGroupButton
                    Me._copy4_4Button.Visible = Me._visibleGroupButton
                    Me._setGroupButton.Visible = False
                    If Not Me._containerForm Is Nothing Then
                        Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                    End If
                Case Is = EditModeKeys.設計内容の変更
                    ' Change mode works on the current grid contents without reloading them, so
                    ' edits survive the switch.
                    Me.RefreshPlanContentsItems()
                    Me.RefreshGrouping()

                    Me.ActivateRegisteredRow()
                    Me.SaveControlValues()
                    Me._mainSheet.Focus()

                    Me._modifyMessageLabel.Visible = True

                    Me._registButton.Text = "変更内容を保存..."
                    Me._registButton.Enabled = True
                    Me._removeButton.Enabled = True
                    Me._cancelButton.Enabled = True
                    Me._copy4_4Button.Enabled = True
                    Me._registButton.Visible = Me._visibleGroupButton
                    Me._cancelButton.Visible = Me._visibleGroupButton
                    Me._removeButton.Visible = Me._visibleGroupButton
                    Me._copy4_4Button.Visible = Me._visibleGroupButton
                    Me._setGroupButton.Visible = False
                    If Not Me._containerForm Is Nothing Then
                        Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
                        ' Units highlighted during entry are cleared from the group diagram.
                        Me._containerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()
                    End If

                Case Is = EditModeKeys.グループの分類
                    Me.RefreshGroupComboBox()

                    Me._registButton.Enabled = False
                    Me._removeButton.Enabled = True
                    Me._copy4_4Button.Enabled = False

                    ' In classification mode the remove button is relabelled, while register,
                    ' cancel and the 4-4 copy button are hidden.
                    Me._removeButton.Text = "グループ割当を解除..."
                    Me._registButton.Visible = False
                    Me._cancelButton.Visible = False
                    Me._removeButton.Visible = Me._visibleGroupButton
                    Me._copy4_4Button.Visible = False

                    Me._setGroupButton.Visible = True

                    If Not Me._containerForm Is Nothing Then
                        Me._containerForm.GroupDiagramForm.DiagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
                    End If

            End Select

            Me.AfterEditModeChange()

            If value = EditModeKeys.グループの分類 Then
                ' In classification mode the work area starts below the group combo box; in the
                ' other modes it starts at the title label's bottom. Both fill the width and end
                ' one margin above the cancel button.
                Me._baseWorkAreaPanel.Location = New Point(0, Me._groupComboBox.Bottom + ZALLALORConstants.ControlMargin)
                Me._baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, Me._cancelButton.Top - Me._baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            Else
                Me._baseWorkAreaPanel.Location = New Point(0, Me._titleLabel.Bottom)
                Me._baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, Me._cancelButton.Top - Me._baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            End If

            Me._titleLabel.Visible = False
            ' The group label, combo box, navigation buttons and summary controls are shown only
            ' in classification mode.
            Me._groupTitleLabel.Visible = value = EditModeKeys.グループの分類
            Me._groupComboBox.Visible = value = EditModeKeys.グループの分類

            Me._nextGroupButton.Visible = value = EditModeKeys.グループの分類
            Me._previousGroupButton.Visible = value = EditModeKeys.グループの分類

            Me._summaryTitleLabel.Visible = value = EditModeKeys.グループの分類
            Me._summaryTextBox.Visible = value = EditModeKeys.グループの分類
            If Not Me._containerForm Is Nothing Then

                Me._containerForm.RefreshGroupList()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prepares the entry row. Every column from the unit-selection button to max is disabled on
    ''' all rows, then _currentRow is set to the first untagged row that lies outside every
    ''' registered block, and only that row is unlocked. It is marked "入力中", given the default 低減値
    ''' when one is set, a 層数 of 1 and an empty unit list, and the active position is moved to its
    ''' unit-selection cell.
    ''' </summary>
    Private Sub ActivateFreeRow()

        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            Dim i, decrease As Integer, haveInput As Boolean, pc As PlanContentsItem

            .Redraw = False

            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, 0, ColumnKeys.max, .Rows.Count - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

            Me._currentRow = -1

            For i = 0 To .Rows.Count - 1 Step 1
                If .Rows(i).Tag Is Nothing Then
                    haveInput = True
                    For Each pc In Me._planContentsItems
                        ' A row inside a registered block counts as taken even when its own Tag is
                        ' Nothing, since only a block's top row carries the Group.
                        If i >= pc.TopRow And i <= pc.BottomRow Then
                            haveInput = False
                        End If
                    Next
                    If haveInput = True And Me._currentRow = -1 Then
                        Me._currentRow = i
                    Else
                        ' Other untagged rows have their group cell disabled so only the entry
                        ' row's group cell stays active.
                        .Cell(ColumnKeys.グループ, i).Enabled = False
                    End If
                End If
            Next

            Me.SetCellLock(Me._currentRow)

            .Cell(ColumnKeys.グループ, Me._currentRow).Text = "入力中"
            .Cell(ColumnKeys.グループ, Me._currentRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(.GridLine.Color, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.ALL)
            .Cell(ColumnKeys.グループ, Me._currentRow).BackColor = SystemColors.ControlDarkDark
            .Cell(ColumnKeys.グループ, Me._currentRow).ForeColor = Color.White
            .Cell(ColumnKeys.グループ, Me._currentRow).Enabled = True


            decrease = 0
            Integer.TryParse(Me._decreaseValueTextBox.Text, decrease)
            ' A 低減値 that is 0 or not an integer leaves the two reduction cells as they are.
            If decrease <> 0 Then
                .Cell(ColumnKeys.躯体天井高_低減値, Me._currentRow).Value = decrease
                .Cell(ColumnKeys.最低部_内法高さ_低減値, Me._currentRow).Value = decrease
            End If
            .Cell(ColumnKeys.層数, Me._currentRow).Text = "1"
            Me._newGroupRoomList = New List(Of DiagramRoom)
            ' FreezeColumns is set to 0 while the active position moves to the unit-selection
            ' column and then restored to its previous value.
            Dim f As Integer = .FreezeColumns
            .FreezeColumns = 0
            .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.住戸選択ボタン, Me._currentRow)
            .FreezeColumns = f
            .Redraw = redraw

        End With
    End Sub

    ''' <summary>
    ''' Unlocks the rows row to bottomRow (one row when bottomRow is -1) for input: the
    ''' unit-selection button through the column before the summary are enabled, then the type,
    ''' layer number, layer count, computed design and display columns and the summary are disabled
    ''' again.
    ''' </summary>
    Private Sub SetCellLock(ByVal row As Integer, Optional ByVal bottomRow As Integer = -1)
        If bottomRow = -1 Then
            bottomRow = row
        End If
        Dim redraw As Boolean
        With Me._mainSheet
            redraw = .Redraw
            .Redraw = False

            ' Enabling runs to max - 1, so the summary column is never enabled by this method.
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.住戸選択ボタン, row, ColumnKeys.max - 1, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, True)

            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, row, ColumnKeys.設計タイプ, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層NO, row, ColumnKeys.層NO, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.層数, row, ColumnKeys.層数, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, row, ColumnKeys.設計タイプ, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.躯体天井高_設計値, row, ColumnKeys.躯体天井高_設計値, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.躯体天井高_表示値, row, ColumnKeys.躯体天井高_表示値, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.最低部_内法高さ_設計値, row, ColumnKeys.最低部_内法高さ_設計値, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.最低部_内法高さ_表示値, row, ColumnKeys.最低部_内法高さ_表示値, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)
            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計内容の要約, row, ColumnKeys.設計内容の要約, bottomRow), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

            .Redraw = redraw
        End With
    End Sub
    ''' <summary>
    ''' Locks every registered block for change-mode input and makes the rows below the last block
    ''' inert: their values are cleared, cells disabled, colors reset, borders removed and a thin
    ''' line drawn under the last block. The active position is then put on the 階高 cell of the first
    ''' block.
    ''' </summary>
    Private Sub ActivateRegisteredRow()
        With Me._mainSheet
            Dim redraw As Boolean = .Redraw
            .Redraw = False

            Dim activeRow, lastBottomRow As Integer
            Dim pc As PlanContentsItem

            activeRow = -1
            lastBottomRow = -1

            For Each pc In Me._planContentsItems
                If activeRow = -1 Then
                    activeRow = pc.TopRow
                End If
                Me.SetCellLock(pc.TopRow, pc.BottomRow)
                If pc.BottomRow > lastBottomRow Then
                    lastBottomRow = pc.BottomRow
                End If
            Next


            ' With no blocks, the rows are left as they are and no active position is set.
            If lastBottomRow <> -1 Then

                Dim clearRange As New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.グループ, lastBottomRow + 1, ColumnKeys.max, .MaxRows - 1)
                .Clear(clearRange, GrapeCity.Win.ElTabelleSheet.DataTransferMode.Values)
                .SetCellInfo(clearRange, GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                .SetCellInfo(clearRange, GrapeCity.Win.ElTabelleSheet.CellInfo.BackColor, Color.Empty)
                .SetCellInfo(clearRange, GrapeCity.Win.ElTabelleSheet.CellInfo.ForeColor, Color.Black)
                .SetBorder(clearRange, New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Empty, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.None), GrapeCity.Win.ElTabelleSheet.Borders.All Or _
                   GrapeCity.Win.ElTabelleSheet.Borders.Horizontal Or GrapeCity.Win.ElTabelleSheet.Borders.Vertical)

                .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(0, lastBottomRow + 1, ColumnKeys.max, lastBottomRow + 1), New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.Black, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.Bottom)
            End If
            If activeRow <> -1 Then
                .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.階高, activeRow)
            End If
            .Redraw = redraw
        End With
    End Sub

    ''' <summary>
    ''' Checks the units picked in the room dialog before it accepts them. The row is _currentRow in
    ''' entry mode and the active row otherwise. When that row has a 層数 above zero, every valid
    ''' selected unit must have exactly that many floors; the unit numbers of the others are listed
    ''' in a warning and e.Cancel is set.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        Dim linesNumber As Integer = 0
        Dim row As Integer
        row = If(Me.EditMode = EditModeKeys.設計内容の入力, Me._currentRow, Me._mainSheet.ActivePosition.Row)

        If Me._mainSheet.Cell(ColumnKeys.層数, row).Text.Length > 0 Then
            linesNumber = CInt(Me._mainSheet.Cell(ColumnKeys.層数, row).Text)
        End If
        If linesNumber > 0 Then

            Dim selectedRooms() As DiagramRoom = MyBase._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
            Dim errRooms As String = ""
            Dim room As DiagramRoom

            For Each room In selectedRooms
                If room.Floors.Count <> linesNumber Then
                    If errRooms.Length > 0 Then
                        errRooms += ","
                    End If
                    errRooms += room.UnitNumber
                End If
            Next

            If errRooms.Length > 0 Then
                MessageBox.Show("選択範囲に層数が一致しない住戸が含まれているため登録できません。" + vbCrLf + vbCrLf + errRooms, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Preselects the units of _newGroupRoomList in the dialog's drawing editor; the first drawing
    ''' item of the first unit becomes the active item. When the list is empty or Nothing the
    ''' dialog's selection is left alone.
    ''' </summary>
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
        If Not Me._newGroupRoomList Is Nothing AndAlso Me._newGroupRoomList.Count > 0 Then
            Dim isActiveItemSelected As Boolean = True

            'ビルディングは外部キーで住戸は建物＋階数
            e.DDE.SelectedItems.Clear()

            For Each room As DiagramRoom In Me._newGroupRoomList

                For Each item As DiagramDrawingItem In room.DrawingItems
                    e.DDE.SelectedItems.Add(item)
                    If isActiveItemSelected Then
                        e.DDE.ActiveItem = item
                        isActiveItemSelected = False
                    End If
                Next
            Next

            e.DDE.Draw()

        End If
    End Sub

#Region "フォームロード処理"

    ''' <summary>
    ''' Finds the long-term container form of the active document, subscribes to its
    ''' BeforeMenuButtonClick and lets the sheet take Tab key presses.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase._containerForm = DirectCast(MyBase._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler MyBase._containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
        Me._mainSheet.ProcessTabKey = True
    End Sub

    Protected Overrides Sub WorkPageFormBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Gives the grid the keyboard focus when the page is shown.
        Me._mainSheet.Focus()
    End Sub

#End Region

    ' フォームイベント


    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' 初期化中の場合.
        If Me.Initializing = True Then Return

        ' Keeps the title label as wide as the client area.
        If Not Me._titleLabel Is Nothing Then
            Me._titleLabel.Width = Me.ClientSize.Width
        End If

        If Not Me._baseWorkAreaPanel Is Nothing Then
            ' The base work area fills the width and ends one margin above the cancel button,
            ' which is anchored to the bottom-right corner.
            Me._baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, Me._cancelButton.Top - Me._baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
        End If

    End Sub

    ''' <summary>
    ''' The override has an empty body, so no mouse-enter behavior runs for this page's work area.
    ''' </summary>
    Protected Overrides Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#Region "住戸選択"

    ''' <summary>
    ''' Disposes the guide dialog when it closes and drops the reference.
    ''' </summary>
    Private Sub _guideDialog_FormClose() Handles _guideDialog.FormClose
        Me._guideDialog.Dispose()
        Me._guideDialog = Nothing
    End Sub

#End Region

#Region "スクロールに伴う表示の最適化"

    Private Sub _workAreaPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sheet keeps its left offset as a margin on both sides and also as the bottom margin
        ' inside the list panel.
        Me._mainSheet.Size = New Size(Me._listWorkAreaPanel.Width - Me._mainSheet.Left * 2, Me._listWorkAreaPanel.Height - Me._mainSheet.Top - Me._mainSheet.Left)
    End Sub

#End Region

#Region "該当なし等チェックボックスのチェック状態変更時の再表示"

    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged, _structureCheckBox1.CheckedChanged, _structureCheckBox2.CheckedChanged
        ' Any change to 該当なし or either structure box re-lays out the block panels.
        Me.RefreshVisibleState()
    End Sub

#End Region


#Region "ボタン処理"
    Private Sub _decreaseValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _decreaseValueTextBox.KeyDown
        ' Enter or Tab moves focus to the grid, which also ends the text box's edit and lets
        ' Validated run.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
            Me._mainSheet.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Characters that are neither Unicode numbers nor backspace are replaced with NUL, so they are not inserted.
    ''' </summary>
    Private Sub _decreaseValueTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _decreaseValueTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back Then
            e.KeyChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' In change mode, a 低減値 that differs from the baseline in Tag is offered for every row; on Yes
    ''' only rows whose reduction cells already hold text receive the new value, and each row is
    ''' then recalculated and its summary refreshed. The baseline is updated only on Yes, so after
    ''' No the next validation asks again.
    ''' </summary>
    Private Sub _decreaseValueTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _decreaseValueTextBox.Validated
        If Me.EditMode = EditModeKeys.設計内容の変更 Then
            If Me._decreaseValueTextBox.Tag Is Nothing OrElse Me._decreaseValueTextBox.Text <> Me._decreaseValueTextBox.Tag.ToString() Then
                If MessageBox.Show("変更した低減値を全ての設計内容に反映しますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    With Me._mainSheet
                        Dim redraw As Boolean = .Redraw
                        .Redraw = False
                        For i As Integer = 0 To .Rows.Count - 1
                            ' The value handlers are muted around the writes, so recalculation and
                            ' summary work runs once per row below instead of once per cell.
                            Me._pageInitializing = True
                            If .Cell(ColumnKeys.躯体天井高_低減値, i).Text.Length > 0 Then
                                .Cell(ColumnKeys.躯体天井高_低減値, i).Text = Me._decreaseValueTextBox.Text
                            End If
                            If .Cell(ColumnKeys.最低部_内法高さ_低減値, i).Text.Length > 0 Then
                                .Cell(ColumnKeys.最低部_内法高さ_低減値, i).Text = Me._decreaseValueTextBox.Text
                            End If
                            Me._pageInitializing = False
                            Me.Recalc(i)
                            Me.RefreshSummary(i)
                        Next
                        .Redraw = redraw

                    End With

                    MessageBox.Show("低減値の変更を反映しました。" + vbCrLf + "変更した低減値は「変更内容を保存」ボタンをクリックして保存するまで確定されません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me._decreaseValueTextBox.Tag = Me._decreaseValueTextBox.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In entry mode a non-zero integer 低減値 is copied at once into both reduction cells of the
    ''' entry row.
    ''' </summary>
    Private Sub _decreaseValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _decreaseValueTextBox.TextChanged
        If Me.EditMode = EditModeKeys.設計内容の入力 Then

            Dim decrease As Integer = 0
            Integer.TryParse(Me._decreaseValueTextBox.Text, decrease)

            If decrease <> 0 Then
                ' The "###" format writes the integer without padding, for example 10 becomes
                ' "10".
                Me._mainSheet.Cell(ColumnKeys.躯体天井高_低減値, Me._currentRow).Text = decrease.ToString("###")
                Me._mainSheet.Cell(ColumnKeys.最低部_内法高さ_低減値, Me._currentRow).Text = decrease.ToString("###")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Nothing happens when the grid has no changes since the last snapshot. In entry mode, after
    ''' confirmation, the entry row is cleared from the type column to the summary and a new
    ''' snapshot taken; in change mode the whole page is reloaded from the document.
    ''' </summary>
    Protected Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsEdited() = False Then
            Return
        End If
        Select Case Me.EditMode
            Case Is = EditModeKeys.設計内容の入力

                If MessageBox.Show("入力中の設計内容を消去します。" + vbCrLf + "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                Dim clearRange As New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, Me._currentRow, ColumnKeys.max, Me._currentRow)
                Me._mainSheet.Clear(clearRange, GrapeCity.Win.ElTabelleSheet.DataTransferMode.Values)
                Me.SaveControlValues()
                Me._mainSheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.設計タイプ, Me._currentRow)

            Case Is = EditModeKeys.設計内容の変更
                If MessageBox.Show("設計内容を編集前の状態に戻します。" + vbCrLf + "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                Me.RefreshPage()
                Me.SaveControlValues()


        End Select

    End Sub

    ''' <summary>
    ''' Deletes the selected design contents in change mode only. The first selected range is
    ''' widened to whole blocks, so selecting rows 3 to 4 with blocks 2..3 and 4..6 deletes rows 2
    ''' to 6. The rows are highlighted while the confirmation is shown, and their working groups and
    ''' rows are removed before blocks and grouping are rebuilt.
    ''' </summary>
    Protected Sub RemoveButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.EditMode = EditModeKeys.設計内容の変更 Then
            With Me._mainSheet
                Dim ranges() As GrapeCity.Win.ElTabelleSheet.Range = .GetBlocks(GrapeCity.Win.ElTabelleSheet.BlocksType.SelectedCell)
                Dim topRow As Integer
                Dim bottomRow As Integer

                If ranges.Count > 0 Then

                    ' While the deletion is handled, selection is switched to whole rows and is
                    ' set back to cells afterwards.
                    .SelectableArea = GrapeCity.Win.ElTabelleSheet.SelectableArea.Row

                    topRow = ranges(0).TopRow
                    bottomRow = ranges(0).BottomRow

                    For Each pc As PlanContentsItem In Me._planContentsItems
                        If topRow >= pc.TopRow And topRow <= pc.BottomRow Then
                            topRow = pc.TopRow
                        End If
                        If bottomRow >= pc.TopRow And bottomRow <= pc.BottomRow Then
                            bottomRow = pc.BottomRow
                        End If
                    Next

                    ' Outside new project files, every unit of the affected blocks must have a
                    ' current modify-room record listing 住戸_更新対策; the first unit without one stops
                    ' the deletion with a warning.
                    If Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                        Dim mod_f As Boolean = False
                        For row_index As Integer = topRow To bottomRow
                            If TypeOf .Rows(row_index).Tag Is Group Then
                                Dim gp As Group = CType(.Rows(row_index).Tag, Group)
                                Dim mod_room As ModifyRoom
                                For Each room As DiagramRoom In gp.UnitList
                                    mod_room = Me._document.ModifyRooms.TryCurrentRoomItem(room)
                                    If mod_room Is Nothing Then
                                        mod_f = True
                                        Exit For
                                    End If
                                    If mod_room.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) = False Then
                                        mod_f = True
                                        Exit For
                                    End If
                                Next
                                If mod_f = True Then
                                    Exit For
                                End If
                            End If
                        Next
                        If mod_f Then
                            MessageBox.Show("選択範囲に変更対象外の住戸を含む設計内容が含まれています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If

                    Dim Lines As New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, topRow, ColumnKeys.max, bottomRow)
                    .UIClearAllSelection()
                    Dim onKeepHilight As Boolean
                    onKeepHilight = .KeepHighlighted
                    .KeepHighlighted = True
                    .UIAddSelection(Lines)

                    ' The default button is No, so pressing Enter keeps the rows.
                    If MessageBox.Show("選択した設計内容を削除します。" + vbCrLf + "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Dim gp As Group
                        For i As Integer = topRow To bottomRow
                            If Not .Rows(i).Tag Is Nothing AndAlso TypeOf .Rows(i).Tag Is Group Then
                                gp = CType(.Rows(i).Tag, Group)
                                Me._inputGroups.Remove(gp)
                                .Rows(i).Tag = Nothing
                            End If
                        Next
                        .RemoveRow(topRow, bottomRow - topRow + 1)
                        Me.RefreshPlanContentsItems()
                        Me.RefreshGrouping()

                        Me.ContainerForm.RefreshGroupList()
                    End If
                    .SelectableArea = GrapeCity.Win.ElTabelleSheet.SelectableArea.Cell
                    ' When no groups remain the page is stored and the container is switched back
                    ' to entry mode.
                    If Me._inputGroups.Count = 0 Then
                        Me.StorePage()
                        Me.ContainerForm.EditMode = EditModeKeys.設計内容の入力

                    End If
                    .KeepHighlighted = onKeepHilight
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Register button. In entry mode a working group is created for the entry row and grouping
    ''' refreshed so the row gets its number, then the room dialog is shown with that number and the
    ''' current summary; OK assigns the chosen units and stores the page, cancel undoes the group.
    ''' In change mode the edited grid is saved after confirmation and after the modify-reason step.
    ''' </summary>
    Protected Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._activeLongTermDocument Is Nothing Then
            Return
        End If

        Select Case Me.ContainerForm.EditMode

            Case Is = EditModeKeys.設計内容の入力

                Dim diag As LongTermGroupConfirmDialog = New LongTermGroupConfirmDialog(MyBase._root, GroupConfirmDialogModeKeys.新規登録)

                AddHandler diag.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler diag.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                Dim gp As Group = Me._inputGroups.Add()

                ' The group's Tag keeps the entry row's グループ cell value as text.
                gp.Tag = Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).Value.ToString
                Me._mainSheet.Rows(Me._currentRow).Tag = gp
                gp.SetActiveStatus()
                Me.RefreshPlanContentsItems()
                Me.RefreshGrouping()


                Dim topRowNo As Integer = 0
                ' The number shown in the dialog is the one RefreshGrouping just wrote; it is 0 if
                ' the cell text is not an integer.
                Integer.TryParse(Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).Text, topRowNo)
                diag.GroupNumber = topRowNo

                diag.Summary = Me._mainSheet.Cell(ColumnKeys.設計内容の要約, Me._currentRow).Text
                diag.DiagramDrawingEditer.ActiveItem = Nothing

                If diag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' Active group change events of the document's groups are cancelled before the
                    ' registration updates them.
                    Me._activeLongTermDocument.Groups.ActiveGroupChangeEventCancel = True

                    '登録

                    gp.Summary = diag.Summary
                    Me._mainSheet.Cell(ColumnKeys.設計内容の要約, Me._currentRow).Text = diag.Summary
                    Dim summary As String = Me.GetSummary(Me._currentRow)

                    ' The summary counts as renamed when the dialog's text differs from the one
                    ' computed from the row, so later refreshes keep it.
                    If gp.Summary = summary Then
                        gp.RenameSummaryFlag = False
                    Else
                        gp.RenameSummaryFlag = True
                    End If

                    Dim rooms() As DiagramRoom = MyBase._document.DiagramRoot.Rooms.ToValidUnits(diag.DiagramDrawingEditer.SelectedItems)

                    gp.AddRooms(rooms, True)

                    Dim gg As Group
                    Dim rc As DiagramRoom
                    ' Units just assigned are removed from every other working group, so each unit
                    ' belongs to one group only.
                    For Each gg In Me._inputGroups
                        If gg Is gp = False Then
                            For Each rc In rooms
                                If gg.UnitList.Contains(rc) Then
                                    gg.UnitList.Remove(rc)
                                End If
                            Next
                        End If
                    Next
                    ' The page is stored before the grouping and lists are refreshed and the next
                    ' free row opened.
                    Me.StorePage()
                    Me.RefreshGrouping()
                    Me._containerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()
                    Me._containerForm.RefreshGroupList()

                    Me.RefreshPlanContentsItems()
                    Me.ActivateFreeRow()

                    Me._mainSheet.Focus()
                    Me.SaveControlValues()
                Else
                    ' On cancel the row loses its group and is given the "入力中" look and enabled
                    ' group cell again.
                    Me._mainSheet.Rows(Me._currentRow).Tag = Nothing
                    Me._inputGroups.Remove(gp)
                    Me.RefreshPlanContentsItems()
                    Me.RefreshGrouping()
                    Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).Text = "入力中"
                    Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(Me._mainSheet.GridLine.Color, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin), GrapeCity.Win.ElTabelleSheet.Borders.ALL)
                    Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).BackColor = SystemColors.ControlDarkDark
                    Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).ForeColor = Color.White
                    Me._mainSheet.Cell(ColumnKeys.グループ, Me._currentRow).Enabled = True

                End If
                ' Handlers are detached and the dialog disposed on both the OK and cancel paths.
                RemoveHandler diag.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler diag.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                diag.Dispose()

            Case Is = EditModeKeys.設計内容の変更

                Dim message As String

                Dim haveEmpty As Boolean = False
                Dim row As Integer
                Dim gp As Group

                ' Only the existence of a group without units is checked here, to add the deletion
                ' note to the confirmation text.
                For row = 0 To Me._mainSheet.MaxRows - 1
                    If Not Me._mainSheet.Rows(row).Tag Is Nothing AndAlso TypeOf Me._mainSheet.Rows(row).Tag Is Group Then
                        gp = CType(Me._mainSheet.Rows(row).Tag, Group)
                        If gp.UnitList.Count = 0 Then
                            haveEmpty = True
                            Exit For
                        End If
                    End If
                Next


                message = "編集した内容を保存します。" + vbCrLf + "よろしいですか?"

                If haveEmpty = True Then
                    message += vbCrLf + "※住戸が割り当てられていない行は削除されます。"
                End If

                If MessageBox.Show(message, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    ' A cancelled modify reason stops the save before any row is removed.
                    If Me.ModiFyReasonInput() = False Then
                        Exit Sub
                    End If

                    ' Rows without units are removed before the blocks and grouping are rebuilt,
                    ' the page stored, a snapshot taken and the page reloaded.
                    Me.RemoveEmptyRows()
                    Me.RefreshPlanContentsItems()
                    Me.RefreshGrouping()

                    Me.StorePage()
                    Me.SaveControlValues()
                    Me.RefreshPage()
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Replaces the page's data with the 4-4 renewal data. After confirmation the three ticked
    ''' flags are kept under the integer keys 100, 110 and 120, the document is cleared, the flags
    ''' are re-added and every 4-4 entry whose converted key is not None is copied under that key.
    ''' The page is then reloaded from the document.
    ''' </summary>
    Protected Sub Copy4_4ButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._activeLongTermDocument Is Nothing Then
            Return
        End If


        Dim srcDocument4_4 As DocumentUnitRenewal = Me._root.ActiveDocument.UnitRenewal
        If srcDocument4_4 Is Nothing Then
            Return
        End If

        If MessageBox.Show("4-4更新対策の躯体天井高の入力を反映しますがよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If


        Dim preDic As New Dictionary(Of Integer, String)

        If Me._notApplicableCheckBox.Checked Then
            preDic.Add(100, Boolean.TrueString)
        End If
        If Me._structureCheckBox1.Checked Then
            preDic.Add(110, Boolean.TrueString)
        End If
        If Me._structureCheckBox2.Checked Then
            preDic.Add(120, Boolean.TrueString)
        End If

        Me._activeLongTermDocument.Clear()

        For Each pa As KeyValuePair(Of Integer, String) In preDic
            Me._activeLongTermDocument.DataDictionary.Add(pa.Key, pa.Value)
        Next
        Dim isUnitCopy As Boolean = False
        For Each pb As KeyValuePair(Of Integer, String) In srcDocument4_4.DataDictionary
            Dim k4_4 As DocumentLongTermVariabilityKeys = Me.ConvertDocumentKey4_4ToVariability(CType(pb.Key, DocumentUnitRenewalKeys))
            ' Any source key of 100 or more marks the copy as containing unit data.
            If pb.Key >= 100 Then
                isUnitCopy = True
            End If


            If k4_4 <> DocumentLongTermVariabilityKeys.None Then
                Me._activeLongTermDocument.DataDictionary.Add(CInt(k4_4), pb.Value)

            End If
        Next

        Me.RefreshPage()

        ' When unit data was copied outside change mode, the container is asked to press its
        ' modify-planning button.
        If isUnitCopy = True AndAlso EditMode <> EditModeKeys.設計内容の変更 AndAlso Me._containerForm IsNot Nothing Then
            Me._containerForm.ForceClickModifyPlanningButton()
        End If
    End Sub
#End Region

#Region "入力制御"

    ''' <summary>
    ''' In change mode on a document with a receipt number, records the group number of the edited
    ''' row when its text form actually changes; rows whose グループ text is not an integer, or whose
    ''' number is 0 or less, are not recorded.
    ''' </summary>
    Private Sub _mainSheet_ValueChanging(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangingEventArgs) Handles _mainSheet.ValueChanging
        If Me._pageInitializing Or Me._valueChangeEventCancel Then

            Return
        End If

        If Me._document.Properties.ReceiptNumber.Length > 0 AndAlso Me.EditMode = EditModeKeys.設計内容の変更 Then
            Dim gpn As Integer = -1

            If Me._mainSheet.Cell(ColumnKeys.グループ, e.Position.Row).Text.Length > 0 Then
                If Integer.TryParse(Me._mainSheet.Cell(ColumnKeys.グループ, e.Position.Row).Text, gpn) Then
                    ' Nothing is compared as an empty string, so changing an empty cell to "" does
                    ' not count as a change.
                    Dim d As String = If(e.Value Is Nothing, "", e.Value.ToString)
                    Dim s As String = If(e.OldValue Is Nothing, "", e.OldValue.ToString)
                    If d <> s AndAlso Not Me._chgGrpList.Contains(gpn) AndAlso gpn > 0 Then
                        Me._chgGrpList.Add(gpn)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reacts to user edits. A 層数 change locks the rows of the entry block in entry mode, or
    ''' inserts or removes rows at the bottom of the block in change mode. An edit to a height or
    ''' reduction input recalculates the row and refreshes its summary.
    ''' </summary>
    Private Sub _mainSheet_ValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _mainSheet.ValueChanged
        If Me._pageInitializing Or Me._valueChangeEventCancel Then
            Return
        End If


        Dim flCount, newCount, i As Integer
        Dim pc As PlanContentsItem
        With Me._mainSheet

            Select Case e.Position.Column
                Case ColumnKeys.層数

                    If .Cell(ColumnKeys.層数, e.Position.Row).Text.Length > 0 Then
                        ' The 層数 text must be numeric here, since CInt throws on other text.
                        flCount = CInt(.Cell(ColumnKeys.層数, e.Position.Row).Text)
                        With Me._mainSheet
                            If Me.EditMode = EditModeKeys.設計内容の入力 Then
                                ' In entry mode all input cells are locked first and only the rows
                                ' of the new block are unlocked again.
                                .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(ColumnKeys.設計タイプ, 0, ColumnKeys.max, .Rows.Count - 1), GrapeCity.Win.ElTabelleSheet.CellInfo.Enabled, False)

                                Me._currentRow = e.Position.Row
                                Me.SetCellLock(Me._currentRow, Me._currentRow + flCount - 1)


                                ' The three rows after the entry row get the page 低減値 while they
                                ' lie inside the block and are blanked otherwise: for a block of 2
                                ' floors starting at row 5, row 6 is filled and rows 7 and 8 are
                                ' blanked.
                                For i = Me._currentRow + 1 To Me._currentRow + 3
                                    If i <= .MaxRows - 1 Then
                                        If i <= Me._currentRow + flCount - 1 Then
                                            .Cell(ColumnKeys.躯体天井高_低減値, i).Text = Me._decreaseValueTextBox.Text
                                            .Cell(ColumnKeys.最低部_内法高さ_低減値, i).Text = Me._decreaseValueTextBox.Text
                                        Else
                                            .Cell(ColumnKeys.躯体天井高_低減値, i).Text = ""
                                            .Cell(ColumnKeys.最低部_内法高さ_低減値, i).Text = ""
                                        End If
                                    End If
                                Next
                            Else

                                ' In change mode the block starting at the edited row is resized
                                ' at its bottom: a block on rows 4 to 6 set to 2 floors loses one
                                ' row at row 6, and set to 4 floors gains one row after row 6.
                                For Each pc In Me._planContentsItems
                                    If pc.TopRow = e.Position.Row Then
                                        newCount = pc.BottomRow - pc.TopRow + 1

                                        If flCount = newCount Then
                                            Exit For
                                        ElseIf newCount > flCount Then


                                            Dim removeCount As Integer = newCount - flCount
                                            .RemoveRow(pc.BottomRow - removeCount + 1, removeCount)
                                        ElseIf newCount < flCount Then
                                            Dim insertCount As Integer = flCount - newCount
                                            .InsertRow(pc.BottomRow + 1, insertCount)
                                        End If
                                        ' The blocks are rebuilt right after the row count changes
                                        ' so merges and bottoms match the new size.
                                        Me.RefreshPlanContentsItems()

                                        Exit For
                                    End If
                                Next
                            End If
                        End With
                    End If
                Case ColumnKeys.躯体天井高_対象住戸床レベル差, ColumnKeys.躯体天井高_上階床レベル差, ColumnKeys.躯体天井高_上階床厚, ColumnKeys.階高, ColumnKeys.最低部_対象住戸床レベル差, ColumnKeys.最低部_上階床レベル差, ColumnKeys.最低部_上階梁成床厚, ColumnKeys.躯体天井高_低減値, ColumnKeys.最低部_内法高さ_低減値
                    Dim redraw As Boolean
                    redraw = .Redraw
                    .Redraw = False
                    Me.Recalc(e.Position.Row)
                    Me.RefreshSummary(e.Position.Row)
                    .Redraw = redraw
                ' For the check box columns the summary is refreshed here only when the cell Value
                ' is Nothing; _mainSheet_CellNotify refreshes it for the other changes.
                Case ColumnKeys.最低部_部分_梁, ColumnKeys.最低部_部分_傾斜屋根, ColumnKeys.最低部_部分_その他, ColumnKeys.住戸専用部壁の有無, ColumnKeys.住戸専用部柱の有無
                    If .Cell(e.Position.Column, e.Position.Row).Value Is Nothing Then
                        Me.RefreshSummary(e.Position.Row)
                    End If

            End Select
        End With
    End Sub
#End Region

#Region "ツールチップ処理"

    ''' <summary>
    ''' Handles clicks on notifying cells. The unit-selection button opens the room dialog; in
    ''' change mode it preloads the row group's units and, on OK, replaces them, removes the chosen
    ''' units from every other group and records the group as changed when membership differs. On OK
    ''' in either mode the type names, layer count and layer numbers are written to the row. A part
    ''' check box that becomes ticked clears the other two part boxes.
    ''' </summary>
    Private Sub _mainSheet_CellNotify(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _mainSheet.CellNotify
        Select Case e.Position.Column
            Case ColumnKeys.住戸選択ボタン

                Dim diag As LongTermGroupConfirmDialog = New LongTermGroupConfirmDialog(MyBase._root, GroupConfirmDialogModeKeys.更新_住戸選択)
                AddHandler diag.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler diag.InitializeRoomSelection, AddressOf OnInitializeRoomSelection


                Dim newGrouProomList As New List(Of DiagramRoom)

                Dim gpNo As Integer = -1

                diag.DiagramDrawingEditer.ActiveItem = Nothing
                If Me.EditMode = EditModeKeys.設計内容の変更 Then

                    ' The group number is read from the row's グループ cell; it stays -1 when the text
                    ' is not an integer.
                    Integer.TryParse(Me._mainSheet(ColumnKeys.グループ, e.Position.Row).Text, gpNo)
                    If Me._newGroupRoomList Is Nothing Then
                        Me._newGroupRoomList = New List(Of DiagramRoom)
                    End If
                    Me._newGroupRoomList.Clear()
                    ' The original units are copied into a second list so the new selection can be
                    ' compared with them after the dialog closes.
                    newGrouProomList.Clear()
                    If Not Me._mainSheet.Rows(e.Position.Row).Tag Is Nothing Then
                        If TypeOf (Me._mainSheet.Rows(e.Position.Row).Tag) Is Group Then
                            Dim gp As Group = CType(Me._mainSheet.Rows(e.Position.Row).Tag, Group)

                            For Each room As DiagramRoom In gp.UnitList
                                Me._newGroupRoomList.Add(room)
                                newGrouProomList.Add(room)
                            Next

                        End If

                    End If

                End If

                If Not Me._newGroupRoomList Is Nothing AndAlso Me._newGroupRoomList.Count > 0 Then

                    'ビルディングは外部キーで住戸は建物＋階数
                    diag.DiagramDrawingEditer.SelectedItems.Clear()

                    For Each room As DiagramRoom In Me._newGroupRoomList

                        For Each item As DiagramDrawingItem In room.DrawingItems
                            diag.DiagramDrawingEditer.SelectedItems.Add(item)
                        Next
                    Next

                    diag.DiagramDrawingEditer.Draw()

                End If

                If diag.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Me._activeLongTermDocument.Groups.ActiveGroupChangeEventCancel = True
                    ' Only valid unit rooms taken from the dialog's selected drawing items are
                    ' kept.
                    Dim rooms() As DiagramRoom = MyBase._document.DiagramRoot.Rooms.ToValidUnits(diag.DiagramDrawingEditer.SelectedItems)

                    Dim plantypeLst As New List(Of String)
                    Dim flCount As Integer = 0

                    Me._newGroupRoomList = New List(Of DiagramRoom)
                    For Each rc As DiagramRoom In rooms
                        Me._newGroupRoomList.Add(rc)

                        If plantypeLst.Contains(rc.PlanTypeName) = False Then
                            plantypeLst.Add(rc.PlanTypeName)
                        End If
                        ' The layer count is taken from the first selected unit;
                        ' OnGroupConfirmDialog_OKButtonClicked is what checks the other units
                        ' against the row's existing count.
                        If flCount = 0 Then
                            flCount = rc.Floors.Count
                        End If
                    Next

                    If EditMode = EditModeKeys.設計内容の変更 Then
                        Dim gpchk As Boolean = False
                        ' Membership counts as unchanged only when both lists have the same length
                        ' and every original unit is in the new list; {A, B} changed to {A, C}
                        ' fails on B and marks the group as changed.
                        If newGrouProomList.Count = Me._newGroupRoomList.Count Then
                            For Each oroom As DiagramRoom In newGrouProomList
                                gpchk = Me._newGroupRoomList.Contains(oroom)
                                If gpchk = False Then
                                    Exit For
                                End If
                            Next
                        End If

                        If gpchk = False Then
                            If Not Me._chgGrpList.Contains(gpNo) Then
                                Me._chgGrpList.Add(gpNo)
                            End If
                        End If
                        If Not Me._mainSheet.Rows(e.Position.Row).Tag Is Nothing Then
                            If TypeOf (Me._mainSheet.Rows(e.Position.Row).Tag) Is Group Then
                                Dim gp As Group = CType(Me._mainSheet.Rows(e.Position.Row).Tag, Group)

                                gp.UnitList.Clear()
                                For Each room As DiagramRoom In Me._newGroupRoomList
                                    gp.UnitList.Add(room)
                                Next
                                Dim gg As Group
                                Dim rc As DiagramRoom

                                ' Units now in this group are removed from the group of every
                                ' other tagged row, so each unit belongs to one group only.
                                For i As Integer = 0 To Me._mainSheet.Rows.Count - 1
                                    If i <> e.Position.Row Then
                                        If Not Me._mainSheet.Rows(i).Tag Is Nothing Then
                                            If TypeOf Me._mainSheet.Rows(i).Tag Is Group Then
                                                gg = CType(Me._mainSheet.Rows(i).Tag, Group)
                                                For Each rc In Me._newGroupRoomList
                                                    If gg.UnitList.Contains(rc) Then
                                                        gg.UnitList.Remove(rc)
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                        End If
                    End If
                    Dim planTypeName As String = ""
                    For Each planrow As String In plantypeLst
                        If planTypeName.Length > 0 Then
                            planTypeName += ","
                        End If
                        planTypeName += planrow
                    Next
                    Me._mainSheet(ColumnKeys.設計タイプ, e.Position.Row).Text = planTypeName
                    Me._mainSheet(ColumnKeys.層数, e.Position.Row).Text = flCount.ToString()
                    ' Multi-floor rows are numbered 1 to n in the 層No column and a single-floor
                    ' row shows "-".
                    If flCount > 1 Then
                        For row As Integer = 0 To flCount - 1
                            Me._mainSheet(ColumnKeys.層NO, e.Position.Row + row).Text = (row + 1).ToString()
                        Next
                    Else
                        Me._mainSheet(ColumnKeys.層NO, e.Position.Row).Text = "-"
                    End If
                    Me._mainSheet.Focus()
                    Me.ContainerForm.GroupDiagramForm.StrongAppearanceRooms.Clear()


                    ' In change mode grouping and the container's group list are refreshed before
                    ' the blocks are rebuilt; in entry mode the chosen units are only highlighted
                    ' in the group diagram.
                    If Me.EditMode = EditModeKeys.設計内容の変更 Then
                        Me.RefreshGrouping()
                        Me.ContainerForm.RefreshGroupList()
                        Me.RefreshPlanContentsItems()
                    Else

                        If Not Me._containerForm Is Nothing Then
                            For Each rc As DiagramRoom In Me._newGroupRoomList
                                Me._containerForm.GroupDiagramForm.StrongAppearanceRooms.Add(rc)
                            Next
                            Me._containerForm.GroupDiagramForm.RefreshGroupList()
                        End If
                    End If
                    Me._mainSheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKeys.階高, e.Position.Row)

                End If
                RemoveHandler diag.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler diag.InitializeRoomSelection, AddressOf OnInitializeRoomSelection
                diag.Dispose()

            Case ColumnKeys.躯体天井高_上階スラブ符号

            Case ColumnKeys.最低部_上階梁スラブ符号

            Case ColumnKeys.階高

            Case ColumnKeys.躯体天井高_対象住戸床レベル差

            Case ColumnKeys.最低部_対象住戸床レベル差

            Case ColumnKeys.躯体天井高_上階床レベル差

            Case ColumnKeys.最低部_上階床レベル差

            Case ColumnKeys.躯体天井高_上階床厚

            Case ColumnKeys.最低部_上階梁成床厚

            Case ColumnKeys.躯体天井高_低減値

            Case ColumnKeys.最低部_内法高さ_低減値

            Case ColumnKeys.躯体天井高_表示値

            Case ColumnKeys.最低部_内法高さ_表示値

            Case ColumnKeys.最低部_部分_梁, ColumnKeys.最低部_部分_傾斜屋根, ColumnKeys.最低部_部分_その他
                ' A ticked part box unticks the other two with the value handlers muted, so the
                ' three boxes act as one choice.
                If CInt(Me._mainSheet.ActiveCell.Value) = 1 Then
                    Me._valueChangeEventCancel = True
                    For i As Integer = ColumnKeys.最低部_部分_梁 To ColumnKeys.最低部_部分_その他
                        If i <> e.Position.Column Then
                            Me._mainSheet.Cell(i, e.Position.Row).Value = 0
                        End If
                    Next
                    Me._valueChangeEventCancel = False
                End If
                Me.RefreshSummary(e.Position.Row)
            Case ColumnKeys.住戸専用部壁の有無, ColumnKeys.住戸専用部柱の有無
                Me.RefreshSummary(e.Position.Row)

        End Select
    End Sub

    ''' <summary>
    ''' Hides the grid tooltip when the mouse leaves the sheet.
    ''' </summary>
    Private Sub _mainSheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.MouseLeave
        If Not Me._toolTip Is Nothing Then
            Me._toolTip.Hide(Me._mainSheet)

        End If
    End Sub

    ''' <summary>
    ''' Created the first time a tooltip is needed and reused afterwards.
    ''' </summary>
    Private _toolTip As ToolTip
    ''' <summary>
    ''' Last cell the tooltip logic ran for; moving within that cell does not redo the work.
    ''' </summary>
    Private _lastPosition As GrapeCity.Win.ElTabelleSheet.Position

    ''' <summary>
    ''' Shows the full text of a cell whose text is wider than its column. The text is split at
    ''' commas and rejoined with ", ", five items per line, so "a,b,c,d,e,f" shows as "a, b, c, d,
    ''' e" then "f" on the next line; the tooltip appears under the middle of the cell. Empty cells
    ''' and text that fits hide the tooltip.
    ''' </summary>
    Private Sub _mainSheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainSheet.MouseMove

        Dim rc As New GrapeCity.Win.ElTabelleSheet.Range()
        Dim currentArea As GrapeCity.Win.ElTabelleSheet.SheetArea

        Dim flg As Boolean = False

        Dim allCellVisible As Boolean = False

        currentArea = Me._mainSheet.HitTest(e.Location, rc)

        If currentArea = GrapeCity.Win.ElTabelleSheet.SheetArea.Cells Then

            Dim p As New GrapeCity.Win.ElTabelleSheet.Position(rc.LeftColumn, rc.TopRow)
            ' Movement inside the cell already handled does nothing, so the tooltip is not shown
            ' again on every mouse move.
            If p.Equals(Me._lastPosition) Then
                Exit Sub
            End If
            Dim str As String = Me._mainSheet.Cell(p.Column, p.Row).Text
            If str.Length > 0 Then

                Dim s As String = str
                Dim i, cnt As Integer

                Dim items() As String
                Dim totalLen As SizeF
                Dim toolTipText As String
                Dim col As Integer

                items = s.Split(CChar(","))
                i = 0
                cnt = 0
                toolTipText = ""
                For col = 0 To items.Count - 1

                    cnt += 1
                    If cnt > 5 Then
                        toolTipText += vbCrLf
                        cnt = 1
                    End If
                    If cnt > 1 Then
                        toolTipText += ", "
                    End If
                    toolTipText += items(col)
                Next

                Dim gr As System.Drawing.Graphics = Me._mainSheet.CreateGraphics
                totalLen = gr.MeasureString(str, Me._mainSheet.Cell(p.Column, p.Row).Font)
                ' The width is measured with the cell's font against the column's width to decide
                ' whether the text is clipped.
                If totalLen.Width > Me._mainSheet.Columns.Item(p.Column).Width Then
                    Dim rect As Rectangle
                    rect = Me._mainSheet.PositionToRectangle(p)
                    If Me._toolTip Is Nothing Then
                        Me._toolTip = New ToolTip
                        Me._toolTip.AutoPopDelay = 5000
                        Me._toolTip.AutomaticDelay = 500
                        Me._toolTip.UseFading = True
                        Me._toolTip.IsBalloon = False
                        Me._toolTip.InitialDelay = 100
                        Me._toolTip.ShowAlways = False
                    End If

                    Me._toolTip.Show(toolTipText, Me._mainSheet, rect.Right - rect.Width \ 2, rect.Bottom)
                Else
                    flg = True

                End If

                gr.Dispose()

            Else
                flg = True

            End If
            ' The position is recorded only while the mouse is over cells.
            Me._lastPosition = p
        End If
        If flg = True Then
            If Not Me._toolTip Is Nothing Then
                Me._toolTip.Hide(Me._mainSheet)
            End If
        End If
    End Sub

#End Region


End Class
End Namespace
