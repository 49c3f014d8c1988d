' Shows a confirmation dialog for putting diagram rooms into a group, built around a
' DiagramDrawingEditer that draws the floor diagram through a list of colored drawing styles. The
' constructor sets Mode, which lays out the form. It then creates the editor, calls RefreshDiagram
' to fill the styles and preselect the active group's items, and binds the tool strip commands to
' that same editor. Callers fill GroupNumber, Summary, PreviousSummary and PlanTypeName and handle
' the two events. Shown raises InitializeRoomSelection, and the OK button runs a chain of checks,
' raises OkButton_Clicked, may ask for a modify reason, and only then closes with OK.
Imports Belsara.CommandObjects
Imports Belsara.DialogObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class GroupConfirmDialog
    Inherits DialogBase

    ''' <summary>
    ''' Tool strip items collected in InitializeToolStrip; RefreshToolStrip passes this same list
    ''' back to Command.RefreshToolStripItems.
    ''' </summary>
    Private _toolStripItems As List(Of ToolStripItem) = Nothing
    ''' <summary>
    ''' Current layout mode; written only through the Mode property so that the form layout always
    ''' matches it.
    ''' </summary>
    Private _mode As GroupConfirmDialogModeKeys = GroupConfirmDialogModeKeys.None
    ''' <summary>
    ''' Zero means no group number yet; the GroupNumber setter shows it as "未確定".
    ''' </summary>
    Private _groupNumber As Integer = 0
    Private _diagramDrawingEditer As DiagramDrawingEditer = Nothing
    ''' <summary>
    ''' Style of the active group, set while RefreshDiagram fills the styles; the OK check treats
    ''' items in this style as not yet assigned elsewhere.
    ''' </summary>
    Private _currentGroupStyle As DiagramDrawingStyle = Nothing

    ''' <summary>
    ''' Reason returned by GroupModifyReasonDialog; reset to None when that dialog is cancelled.
    ''' </summary>
    Private _modifyReason As Belsara.DocumentObjects.GroupModifyReasonKeys = Belsara.DocumentObjects.GroupModifyReasonKeys.None
    Private _modifyReasonOtherText As String = ""

    ''' <summary>
    ''' Evaluation item matched to the active work page by getEvaluationKey; it stays None, or keeps
    ''' its last value, when the page key has no case there.
    ''' </summary>
    Private _evaluationKey As Belsara.FixedDataObjects.EvaluationItemTypeKeys = Belsara.FixedDataObjects.EvaluationItemTypeKeys.None
    ''' <summary>
    ''' Display text of the active work page, used in the OK button's warning about rooms not
    ''' selected for the evaluation item.
    ''' </summary>
    Private _evaluatSectionName As String = ""

    Public Event InitializeRoomSelection( _
        ByVal e As InitializeRoomSelectionEventArgs)

    Public Event OkButton_Clicked( _
        ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

    Public Sub New(ByVal root As Root, ByVal initialMode As GroupConfirmDialogModeKeys)
        MyBase.New(root)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.Mode = initialMode

        ' Cancel is the default result, so closing the form without the OK path reports Cancel to
        ' ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        _diagramToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _diagramToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        ' The editor must exist before RefreshDiagram and InitializeToolStrip, because both use it
        ' and the zoom and select commands keep a reference to it.
        _diagramDrawingEditer = New DiagramDrawingEditer(Document.DiagramRoot.DrawingPage, _diagramPanel, False, DiagramDrawingEditer.ZoomModes.全体表示)
        _diagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
        RefreshDiagram()

        InitializeToolStrip()
        ' Runs after the handlers are attached so the tool items start in their refreshed state.
        Command.RefreshToolStripItems(_toolStripItems)
    End Sub

    ''' <summary>
    ''' Rebuilds every drawing style and the selection from scratch, so it can be called again after
    ''' the plan type or the groups change. Items of rooms whose PlanTypeName differs from
    ''' selectedPlanTypeName are put in the grey evaUnitStyle; an empty name turns that filter off.
    ''' The diagram is redrawn even when there is no active work page.
    ''' </summary>
    Public Sub RefreshDiagram(Optional ByVal selectedPlanTypeName As String = "")
        If Me.Root.ActiveWorkPage Is Nothing = False Then
            With Me._diagramDrawingEditer
                .DrawingStyles.Clear()
                .SelectedItems.Clear()

                ' True until the first item of the active group becomes ActiveItem, so only one
                ' item is made active.
                Dim activeItemAjusted As Boolean = True

                Dim uwpf As UnitWorkPageFormBase = CType(Me.Root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)

                'アクティブな住戸を含まない住戸スタイルの作成
                If uwpf.ActiveUnitDocument Is Nothing = False Then

                    ' 情報保有住戸
                    Dim evaUnitStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                    ' This style and the next use the same colors, so greyed rooms look alike
                    ' whichever of the two holds them.
                    _diagramDrawingEditer.DrawingStyles.Add(evaUnitStyle)

                    ' 未確認住戸
                    Dim unkonwnStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                    _diagramDrawingEditer.DrawingStyles.Add(unkonwnStyle)

                    ' 未確認住戸のセット
                    If Me.Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                        ' 評価住戸以外を網掛けにする部分、評価項目にあわせて振り分ける
                        getEvaluationKey()

                        ' With no evaluation item for the current page, no room is greyed as
                        ' unselected.
                        If _evaluationKey <> Belsara.FixedDataObjects.EvaluationItemTypeKeys.None Then

                            ' In 新規 mode, valid units whose state for the evaluation key is not
                            ' Selected go into the grey style.
                            For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits()
                                '評価項目に未選択の住戸
                                If room.EvaluationItemSelectedStates(_evaluationKey).Selected = False Then
                                    For Each ddi As DiagramDrawingItem In room.DrawingItems
                                        unkonwnStyle.DrawingItems.Add(ddi)
                                    Next
                                End If
                            Next

                        End If
                    End If

                    ' エリアに同じタイプがある場合、異なる住戸を情報保有住戸に
                    If selectedPlanTypeName.Length > 0 Then

                        ' Rooms of another plan type are greyed here, before any group styles
                        ' exist.
                        For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()

                            For Each ddi As DiagramDrawingItem In room.DrawingItems
                                If room.PlanTypeName <> selectedPlanTypeName Then
                                    evaUnitStyle.DrawingItems.Add(ddi)
                                End If
                            Next

                        Next

                    End If

                    ' Adds one style per group in its group color; the text color is picked by
                    ' IsDark so it stays readable on that background.
                    For Each grp As Group In uwpf.ActiveUnitDocument.Groups

                        Dim style As DiagramDrawingStyle = New DiagramDrawingStyle(grp.GroupColor, If(ZALLALORConstants.IsDark(grp.GroupColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                        _diagramDrawingEditer.DrawingStyles.Add(style)

                        For Each room As DiagramRoom In grp.UnitList
                            For Each ddi As DiagramDrawingItem In room.DrawingItems
                                ' A room of a different plan type is greyed even when it belongs
                                ' to a group, so it never counts toward the group's own style or
                                ' selection.
                                If selectedPlanTypeName.Length > 0 And room.PlanTypeName <> selectedPlanTypeName Then
                                    evaUnitStyle.DrawingItems.Add(ddi)
                                ElseIf grp Is uwpf.ActiveUnitDocument.ActiveGroup Then
                                    'アクティブグループを対象とする
                                    _currentGroupStyle = style
                                    style.DrawingItems.Add(ddi)
                                    ' The active group's items start out selected, which makes the
                                    ' OK button work on the existing group unless the user changes
                                    ' the selection.
                                    _diagramDrawingEditer.SelectedItems.Add(ddi)
                                    'アクティブアイテムの設定(最初の一件だけとする)
                                    If activeItemAjusted = True Then
                                        'アクティブアイテム
                                        activeItemAjusted = False
                                        _diagramDrawingEditer.ActiveItem = ddi
                                    End If
                                Else
                                    style.DrawingItems.Add(ddi)
                                End If
                            Next
                        Next

                    Next

                    ' With no active group, the active item is placed on the first 住戸 room that
                    ' has no item in any style, which is a room not yet in a group or greyed.
                    If uwpf.ActiveUnitDocument.ActiveGroup Is Nothing Then

                        If selectedPlanTypeName.Length > 0 Then
                            For Each dr As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms
                                If dr.RoomType = DiagramRoom.RoomTypes.住戸 Then
                                    For Each di As DiagramDrawingItem In dr.DrawingItems
                                        If dr.PlanTypeName <> selectedPlanTypeName Then
                                            evaUnitStyle.DrawingItems.Add(di)
                                        End If
                                    Next
                                End If
                            Next
                        End If

                        For Each dr As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms
                            If dr.RoomType = DiagramRoom.RoomTypes.住戸 Then
                                ' Set when any item of the room appears in any style; the inner
                                ' Exit For leaves only the scan of the styles, not the loop over
                                ' items.
                                Dim drExsist As Boolean = False
                                For Each di As DiagramDrawingItem In dr.DrawingItems
                                    For Each ds As DiagramDrawingStyle In _diagramDrawingEditer.DrawingStyles
                                        If ds.DrawingItems.Contains(di) Then
                                            drExsist = True
                                            Exit For
                                        End If
                                    Next
                                Next
                                ' For example, if room A has its items in a group style and room B
                                ' has none in any style, B's first item becomes ActiveItem and the
                                ' search stops.
                                If drExsist = False AndAlso dr.DrawingItems.Count > 0 Then
                                    _diagramDrawingEditer.ActiveItem = dr.DrawingItems(0)
                                    Exit For
                                End If

                            End If
                        Next
                    End If

                End If

                ' This block runs even when there is no active unit document, so outside 新規 mode
                ' the rooms that cannot be edited are always marked.
                If Me.Root.ActiveDocument.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                    'すべての住戸スタイルの作成

                    ' 編集対象外住戸
                    Dim cannotEditStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                    ' Added last, after the group styles, so the loop below can move items out of
                    ' all earlier styles into this one.
                    _diagramDrawingEditer.DrawingStyles.Add(cannotEditStyle)

                    For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms

                        ' 空間_屋外 rooms are never marked as not editable.
                        If room.RoomType = DiagramRoom.RoomTypes.空間_屋外 Then
                            Continue For
                        End If

                        Dim isCannotEdit As Boolean = False
                        ' A room can be edited only if it has a current ModifyRoom entry and that
                        ' entry lists the active work page key.
                        Dim modifyRoom As ModifyRoom = Me.Root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(room)
                        If modifyRoom Is Nothing Then
                            isCannotEdit = True
                        Else
                            If modifyRoom.ModifyItems.Contains(Root.ActiveWorkPage.Key) = False Then
                                isCannotEdit = True
                            End If
                        End If

                        If isCannotEdit = True Then
                            For Each ddi As DiagramDrawingItem In room.DrawingItems
                                ' Each item is removed from every style before being added here,
                                ' so a room that cannot be edited is drawn only in the grey style
                                ' and is no longer counted as grouped or greyed for plan type.
                                For Each ds As DiagramDrawingStyle In _diagramDrawingEditer.DrawingStyles
                                    If ds.DrawingItems.Contains(ddi) Then
                                        ds.DrawingItems.Remove(ddi)
                                    End If
                                Next
                                cannotEditStyle.DrawingItems.Add(ddi)
                            Next
                        End If

                    Next
                End If
            End With
        End If

        _diagramDrawingEditer.Draw()
    End Sub

    ''' <summary>
    ''' Writable so a caller can change which style the OK button's overwrite check skips.
    ''' </summary>
    Public Property CurrentGroupStyle() As DiagramDrawingStyle
        Get
            Return _currentGroupStyle
        End Get
        Set(ByVal value As DiagramDrawingStyle)
            _currentGroupStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Each command's Tag is set before Command.GetToolStripItems is called, and the handlers below
    ''' read the command back from Tag when the item is used.
    ''' </summary>
    Protected Sub InitializeToolStrip()
        '各コマンドのタグを設定
        Me._zoomComboBox.Tag = New DiagramZoomCommand(Nothing, Nothing, _
            Me._diagramDrawingEditer)
        Me._zoomInButton.Tag = New DiagramZoomInCommand(Nothing, Nothing, _
            Me._diagramDrawingEditer)
        Me._zoomOutButton.Tag = New DiagramZoomOutCommand(Nothing, Nothing, _
            Me._diagramDrawingEditer)
        ' The all-unit select command gets the diagram root as well as the editor, so it can find
        ' the rooms to select.
        Me._allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, _
            Nothing, Me.Document.DiagramRoot, Me._diagramDrawingEditer)

        Me._toolStripItems = Command.GetToolStripItems(Me)
        For Each item As ToolStripItem In _toolStripItems
            Dim button As ToolStripButton = TryCast(item, ToolStripButton)
            Dim menu As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            Dim combo As ToolStripComboBox = TryCast(item, ToolStripComboBox)

            If button Is Nothing = False Then
                AddHandler button.Click, AddressOf toolButtonAndMenu_Click
            ElseIf menu Is Nothing = False Then
                AddHandler menu.Click, AddressOf toolButtonAndMenu_Click
            ElseIf combo Is Nothing = False Then
                AddHandler combo.SelectedIndexChanged, AddressOf toolComboBox_SelectedIndexChanged
                ' Only editable combo boxes get KeyDown, because a DropDownList combo has no typed
                ' text for EnterKeyDown to apply.
                If combo.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    AddHandler combo.KeyDown, AddressOf toolComboBox_KeyDown
                End If
            End If
        Next
    End Sub
    Public ReadOnly Property DiagramDrawingEditer() As DiagramDrawingEditer
        Get
            Return _diagramDrawingEditer
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the label text directly; an empty name hides both the value label and its
    ''' title label.
    ''' </summary>
    Public Property PlanTypeName() As String
        Get
            Return _planTypeLabel.Text
        End Get
        Set(ByVal value As String)
            _planTypeLabel.Text = value
            _planTypeLabel.Visible = value.Length > 0
            _planTypeTitleLabel.Visible = value.Length > 0
        End Set
    End Property


    ''' <summary>
    ''' Setting the mode also sets the title, the message and the layout. The width is the summary
    ''' box's right edge plus FormMarginLeft plus the border width (Width minus ClientSize.Width);
    ''' with Right = 400, FormMarginLeft = 10 and a 16-pixel border, Width becomes 426. The Load
    ''' handler can then replace this size with the saved form bounds.
    ''' </summary>
    Public Property Mode() As GroupConfirmDialogModeKeys
        Get
            Return _mode
        End Get
        Set(ByVal value As GroupConfirmDialogModeKeys)
            _mode = value

            Select Case _mode
                Case GroupConfirmDialogModeKeys.上書き保存
                    Me.Text = "上書き保存の確認"
                    Me._messageLabel.Text = "以下の内容で上書き保存します。"
                    Me._beforeLabel.Visible = True
                    Me._afterLabel.Visible = True
                    Me._beforeTextBox.Visible = True
                    ' Only 上書き保存 shows the previous-content box, so the summary box is placed
                    ' below it.
                    Me._summaryTextBox.Location = New System.Drawing.Point(Me._beforeTextBox.Left, Me._beforeTextBox.Bottom + ZALLALORConstants.ControlMargin)
                    Me.Width = Me._summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    Me.Height = Me._summaryTextBox.Bottom + Me._diagramGroupBox.Height _
                                + Me._cancelButton.Height + ZALLALORConstants.ControlMargin * 4 + ZALLALORConstants.FormMarginLeft _
                                + (Me.Height - Me.ClientSize.Height)
                    Me._diagramGroupBox.Location = New System.Drawing.Point(Me._diagramGroupBox.Left, Me._summaryTextBox.Bottom + ZALLALORConstants.ControlMargin * 3)
                    ' The diagram group box is stretched down to one ControlMargin above the
                    ' Cancel button, so it fills whatever height remains.
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin

                Case GroupConfirmDialogModeKeys.新規登録
                    Me.Text = "新規グループの割り当て"
                    Me._messageLabel.Text = "以下の内容で登録します。"
                    Me._beforeLabel.Visible = False
                    Me._afterLabel.Visible = False
                    Me._beforeTextBox.Visible = False
                    ' With the previous-content box hidden, the summary box moves up into its
                    ' place, aligned with the group number label.
                    Me._summaryTextBox.Location = New System.Drawing.Point(Me._groupNumberLabel.Left, Me._beforeTextBox.Top)
                    Me.Width = Me._summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    Me.Height = Me._summaryTextBox.Bottom + Me._diagramGroupBox.Height _
                                + Me._cancelButton.Height + ZALLALORConstants.ControlMargin * 4 + ZALLALORConstants.FormMarginLeft _
                                + (Me.Height - Me.ClientSize.Height)
                    Me._diagramGroupBox.Location = New System.Drawing.Point(Me._diagramGroupBox.Left, Me._summaryTextBox.Bottom + ZALLALORConstants.ControlMargin * 3)
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin

                Case GroupConfirmDialogModeKeys.更新_住戸選択
                    Me.Text = "住戸の選択"
                    Me._messageLabel.Text = "対象の住戸を選択してください。"
                    ' Controls hidden in this case are not made visible again by the other cases,
                    ' so the mode is expected to move away from 更新_住戸選択 only by building a new
                    ' dialog.
                    Me._groupNumberLabel.Visible = False
                    Me._groupTitleLabel.Visible = False
                    Me._beforeLabel.Visible = False
                    Me._beforeTextBox.Visible = False
                    Me._afterLabel.Visible = False
                    Me._summaryLabel.Visible = False
                    Me._summaryTextBox.Visible = False
                    Me.Width = Me._summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    Me.Height = Me._summaryTextBox.Bottom + Me._diagramGroupBox.Height _
                                + Me._cancelButton.Height + ZALLALORConstants.ControlMargin * 4 + ZALLALORConstants.FormMarginLeft _
                                + (Me.Height - Me.ClientSize.Height)
                    ' The diagram is placed right below the message label, because all summary
                    ' controls are hidden in this mode.
                    Me._diagramGroupBox.Location = New System.Drawing.Point(Me._diagramGroupBox.Left, Me._messageLabel.Bottom + ZALLALORConstants.ControlMargin * 3)
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin

            End Select

        End Set
    End Property

    ''' <summary>
    ''' Zero shows "未確定" on dark grey. Any other value is used as an index into
    ''' GroupColorInformations to color the label, with the text color chosen by IsDark for
    ''' contrast.
    ''' </summary>
    Public Property GroupNumber() As Integer
        Get
            Return _groupNumber
        End Get
        Set(ByVal value As Integer)
            _groupNumber = value
            Dim groupNumColor As Color = Color.Gray
            If value = 0 Then
                Me._groupNumberLabel.Text = "未確定"
                groupNumColor = Color.DarkGray
            Else
                Me._groupNumberLabel.Text = _groupNumber.ToString
                groupNumColor = Root.AppConfig.GroupColorInformations(_groupNumber).DisplayColor
            End If
            Me._groupNumberLabel.BackColor = groupNumColor
            Me._groupNumberLabel.ForeColor = If(ZALLALORConstants.IsDark(groupNumColor), SystemColors.HighlightText, SystemColors.ControlText)
        End Set
    End Property

    ''' <summary>
    ''' In 上書き保存 mode the setter also copies the value into the previous-content box, so
    ''' PreviousSummary must be set after Summary or it will be overwritten.
    ''' </summary>
    Public Property Summary() As String
        Get
            Return Me._summaryTextBox.Text
        End Get
        Set(ByVal value As String)
            If _mode = GroupConfirmDialogModeKeys.上書き保存 Then
                Me._beforeTextBox.Text = value
            End If
            Me._summaryTextBox.Text = value
        End Set
    End Property

    Public Property PreviousSummary() As String
        Get
            Return Me._beforeTextBox.Text
        End Get
        Set(ByVal value As String)
            Me._beforeTextBox.Text = value
        End Set
    End Property

    Public ReadOnly Property ModifyReason() As Belsara.DocumentObjects.GroupModifyReasonKeys
        Get
            Return _modifyReason
        End Get
    End Property

    Public ReadOnly Property ModifyReasonOtherText() As String
        Get
            Return _modifyReasonOtherText
        End Get
    End Property


    ''' <summary>
    ''' Each failed check returns with the dialog still open. The checks run in order: evaluation
    ''' item selection in 新規 mode, edit rights outside 新規 mode, the OkButton_Clicked event (which
    ''' can cancel), equal floor counts in 更新_住戸選択 mode, an overwrite confirmation, and an optional
    ''' modify reason. The dialog closes with OK only if all of them pass.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click

        Dim cancel As Boolean = False

        If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then

            ' 評価住戸のグループ化について、モニターは選択比較部分のグループ化をおこなない。
            Dim keyRooms() As DiagramRoom = Root.ActiveDocument.DiagramRoot.Rooms.ToItems(_diagramDrawingEditer.SelectedItems)
            ' Selected valid units that are not selected for the current evaluation item stop the
            ' OK; the key comes from the last RefreshDiagram call.
            For Each keyRoom As DiagramRoom In keyRooms
                If keyRoom.IsValidUnit Then

                    '評価項目に未選択の住戸
                    If _evaluationKey <> Belsara.FixedDataObjects.EvaluationItemTypeKeys.None Then

                        If keyRoom.EvaluationItemSelectedStates(_evaluationKey).Selected = False Then
                            Dim msg As String = "選択範囲に " & _evaluatSectionName & " を選択していない住戸が含まれています。"
                            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return
                        End If
                    End If
                End If
            Next

        End If

        ' 内容変更の場合、編集権限のないセルは選択できない。
        If Root.ActiveDocument.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then

            ' Mirrors the edit-rights test in RefreshDiagram, so a grey room that cannot be edited
            ' but is still selected is rejected here.
            Dim selectRooms() As DiagramRoom = Root.ActiveDocument.DiagramRoot.Rooms.ToItems(_diagramDrawingEditer.SelectedItems)
            For Each room As DiagramRoom In selectRooms
                Dim isCannotEdit As Boolean = False
                Dim modifyRoom As ModifyRoom = Root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(room)
                If modifyRoom Is Nothing Then
                    isCannotEdit = True
                Else
                    If modifyRoom.ModifyItems.Contains(Root.ActiveDocument.ActiveWorkPage.Key) = False Then
                        isCannotEdit = True
                    End If
                End If

                If isCannotEdit = True Then
                    System.Windows.Forms.MessageBox.Show("変更対象住戸以外のセルが選択されています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            Next
        End If

        Dim editMode As EditModeKeys = CType(Root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).EditMode

        ' The event is skipped only in 更新_住戸選択 mode when the edit mode is not 設計内容の変更. It is
        ' raised before the floor-count and overwrite checks, so a handler runs even if a later
        ' check keeps the dialog open.
        If editMode = EditModeKeys.設計内容の変更 Or _mode <> GroupConfirmDialogModeKeys.更新_住戸選択 Then
            'イベント発生
            Dim e1 As New GroupConfirmDialog_OkButtonClickEventArgs()
            e1.DDE = _diagramDrawingEditer
            e1.GroupNumber = Me.GroupNumber
            e1.Summary = _summaryTextBox.Text
            RaiseEvent OkButton_Clicked(e1)
            cancel = e1.Cancel
        End If

        If cancel Then
            Return
        End If

        If _mode = GroupConfirmDialogModeKeys.更新_住戸選択 Then

            Dim commonFloorCount As Integer = 0
            ' The first room's floor count becomes the reference, and any later difference sets
            ' -1. For example, counts 2, 2, 3 give 2, then 2, then -1. A first count of 0 leaves
            ' the value at 0, so the next room sets the reference.
            For Each room As DiagramRoom In Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(_diagramDrawingEditer.SelectedItems)
                If commonFloorCount = 0 Then
                    commonFloorCount = room.Floors.Count
                Else
                    If room.Floors.Count <> commonFloorCount Then
                        commonFloorCount = -1
                        Exit For
                    End If
                End If
            Next

            If commonFloorCount = -1 Then
                MessageBox.Show("同じ設計内容に階層数の異なる住戸を混在させることはできません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

        End If

        ' すでに設計内容が定義されている住戸がある場合、警告を出す
        Dim effectRoom As Boolean = False

        ' A selected valid unit counts as already assigned if any of its items is in any style
        ' other than the current group's style, including the grey styles.
        For Each room As DiagramRoom In Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(_diagramDrawingEditer.SelectedItems)
            For Each ds As DiagramDrawingStyle In _diagramDrawingEditer.DrawingStyles
                If ds IsNot Me._currentGroupStyle Then
                    For Each ddi As DiagramDrawingItem In room.DrawingItems
                        If ds.DrawingItems.Contains(ddi) Then
                            effectRoom = True
                            ' The jump leaves all three loops at the first match, since only the
                            ' yes/no result is needed.
                            GoTo nextProc
                        End If
                    Next
                End If
            Next
        Next
nextProc:
        ' Button2 (No) is the default, so pressing Enter keeps the dialog open without
        ' overwriting.
        If effectRoom AndAlso MessageBox.Show("選択範囲には設計内容が割り当て済みの住戸が含まれています。" & vbCrLf & _
                "上書きされますがよろしいですか?", _
                Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If

        ' And binds tighter than Or here: the reason is asked for in 設計内容の変更 mode, or in 設計内容の入力
        ' mode only when assigned rooms are overwritten. It is asked only when a receipt number is
        ' set, and never in 更新_住戸選択 mode.
        If Root.ActiveDocument.Properties.ReceiptNumber.Length > 0 _
            AndAlso (editMode = EditModeKeys.設計内容の変更 Or editMode = EditModeKeys.設計内容の入力 And effectRoom) _
            AndAlso _mode <> GroupConfirmDialogModeKeys.更新_住戸選択 Then
            Dim modifyDialog As New GroupModifyReasonDialog
            modifyDialog.ModifyReason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
            modifyDialog.OtherText = ""
            ' Cancelling the reason dialog clears any earlier reason and keeps this dialog open,
            ' so ModifyReason is never left with a stale value after a cancel.
            If modifyDialog.ShowDialog(Me) <> DialogResult.OK Then
                _modifyReason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
                _modifyReasonOtherText = ""
                modifyDialog.Dispose()
                Return
            Else
                _modifyReason = modifyDialog.ModifyReason
                _modifyReasonOtherText = modifyDialog.OtherText
                modifyDialog.Dispose()
                modifyDialog = Nothing
            End If

        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the command stored in the item's Tag, then refreshes the tool strip so zoom state and
    ''' enabled items match the editor.
    ''' </summary>
    Private Sub toolButtonAndMenu_Click( _
          ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As ToolStripItem = TryCast(sender, ToolStripItem)
        Dim c As Command = CType(b.Tag, Command)
        If c Is Nothing = False Then
            c.Click()
            Me.RefreshToolStrip()
        End If
    End Sub
    ''' <summary>
    ''' Passes the chosen entry to the combo's command, such as picking a zoom level.
    ''' </summary>
    Private Sub toolComboBox_SelectedIndexChanged( _
          ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
        Dim c As Command = TryCast(b.Tag, Command)
        If c Is Nothing = False Then
            c.SelectedItem(b.SelectedItem)
            Me.RefreshToolStrip()
        End If
    End Sub
    ''' <summary>
    ''' Typed text is applied only on Enter, so partial input while typing is not sent to the
    ''' command.
    ''' </summary>
    Private Sub toolComboBox_KeyDown( _
          ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim b As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
            Dim c As Command = TryCast(b.Tag, Command)
            If c Is Nothing = False Then
                c.EnterKeyDown(b.Text)
                Me.RefreshToolStrip()
            End If
        End If
    End Sub
    Public Sub RefreshToolStrip()
        Command.RefreshToolStripItems(_toolStripItems)
    End Sub

    ''' <summary>
    ''' Restores the saved location and size, then keeps the form on screen; this replaces the size
    ''' computed by the Mode setter.
    ''' </summary>
    Private Sub GroupConfirmDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = Me.Root.AppConfig.GetFormLocation(Me)
        Me.Size = Me.Root.AppConfig.GetFormSize(Me)

        Me.Root.AppConfig.SetFormPosInScreen(Me)
    End Sub

    ''' <summary>
    ''' Saves the bounds on every close, OK or Cancel, for the next Load.
    ''' </summary>
    Private Sub GroupConfirmDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Root.AppConfig.SetFormBounds(Me)
    End Sub

    ''' <summary>
    ''' In 新規登録 and 更新_住戸選択 modes, the handler receives the editor after the diagram is visible, so
    ''' it can set the starting selection.
    ''' </summary>
    Private Sub GroupConfirmDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If _mode = GroupConfirmDialogModeKeys.新規登録 _
                Or _mode = GroupConfirmDialogModeKeys.更新_住戸選択 Then

            RaiseEvent InitializeRoomSelection( _
                New InitializeRoomSelectionEventArgs(_diagramDrawingEditer))
        End If
    End Sub

    ''' <summary>
    ''' Sets _evaluatSectionName from DisplayItemTypes for the active page key and maps that key to
    ''' an evaluation item. Some pages share an item: 排煙形式 and 平面形状 both give 火災2_3. A page with no
    ''' case here leaves _evaluationKey unchanged.
    ''' </summary>
    Private Sub getEvaluationKey()

        If Me.Root.ActiveWorkPage Is Nothing = False Then

            Dim uwpf As UnitWorkPageFormBase = CType(Me.Root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)

            If uwpf.ActiveUnitDocument Is Nothing = False Then

                Dim dispayItems As New Belsara.FixedDataObjects.DisplayItemTypes
                _evaluatSectionName = dispayItems(Root.ActiveWorkPage.Key).Text

                Dim key As WorkPageKeys = Root.ActiveWorkPage.Key

                Select Case key

                    Case WorkPageKeys.住戸_火災_感知警報_自住戸
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_1

                    Case WorkPageKeys.住戸_火災_感知警報_他住戸
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_2

                    Case WorkPageKeys.住戸_火災_排煙形式, WorkPageKeys.住戸_火災_平面形状
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_3

                    Case WorkPageKeys.住戸_火災_脱出対策
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_4

                    Case WorkPageKeys.住戸_火災_耐火等級
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_7

                    Case WorkPageKeys.住戸_更新対策
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4

                    Case WorkPageKeys.住戸_温熱環境_断熱性能
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1

                    Case WorkPageKeys.住戸_温熱環境_一次エネ
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2

                    Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.空気6_1

                    Case WorkPageKeys.住戸_空気_換気
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.空気6_2

                    Case WorkPageKeys.住戸_光視環境, WorkPageKeys.住戸_光視_開口部
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1

                    Case WorkPageKeys.住戸_音_重量床
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_1

                    Case WorkPageKeys.住戸_音_軽量床
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_2

                    Case WorkPageKeys.住戸_音_界壁
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_3

                    Case WorkPageKeys.住戸_音_外壁開口部
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.音8_4

                    Case WorkPageKeys.住戸_高齢者_専用
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.高齢9_1

                    Case WorkPageKeys.住戸_高齢者_共用
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.高齢9_2

                    Case WorkPageKeys.住戸_防犯
                        _evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.防犯10_1

                End Select

            End If
        End If

    End Sub
End Class

End Namespace
