' Shows the building diagram colored by long-term design group and lets the user pick the rooms a
' group applies to, then checks the pick before closing with OK. The constructor applies the mode
' layout, builds the diagram editor and fills it through RefreshDiagram, which rebuilds every
' drawing style on each call. The owner takes part through two events: InitializeRoomSelection
' once the form is shown, so it can preselect rooms, and OkButton_Clicked after the selection
' checks pass, so it can apply the group and veto the close. The OK handler reads the style of the
' active group saved by RefreshDiagram to detect rooms already assigned elsewhere, and it reads
' the evaluation key that RefreshDiagram may set.
Namespace ZALLALOR
''' <summary>
''' Any exit other than the final OK path leaves DialogResult at Cancel, so callers can rely on OK
''' meaning that every check passed and the owner did not veto.
''' </summary>
Public Class LongTermGroupConfirmDialog
    Inherits Belsara.DialogObjects.DialogBase

    ''' <summary>
    ''' Raised only from the Shown handler and only in the 新規登録 and 更新_住戸選択 modes; the event args
    ''' carry the diagram editor so the handler can select items in it.
    ''' </summary>
    Public Event InitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
    ''' <summary>
    ''' Raised from the OK handler after the room checks pass and before the floor-count and
    ''' overwrite checks; setting Cancel on the args keeps the dialog open.
    ''' </summary>
    Public Event OkButton_Clicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

    Public Sub New(ByVal root As Root, ByVal initialMode As GroupConfirmDialogModeKeys)
        MyBase.New(root)
        InitializeComponent()
        ' Mode is set first because its setter moves and resizes controls, and the diagram panel
        ' set up below is laid out inside the resized group box.
        Me.Mode = initialMode
        ' Closing through the window frame or by any early return in the OK handler therefore
        ' reports Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel  '初期値は キャンセル
        Me._diagramToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        Me._diagramToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)
        ' 図面の設定
        Me._diagramDrawingEditer = New DiagramDrawingEditer(Document.DiagramRoot.DrawingPage, Me._diagramPanel, False, DiagramDrawingEditer.ZoomModes.全体表示)
        Me._diagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
        Me.RefreshDiagram()
        ' ツールストリップの設定
        Me.InitializeToolStrip()
        ' Updates the state of the tool strip items just collected by InitializeToolStrip.
        Belsara.CommandObjects.Command.RefreshToolStripItems(Me._toolStripItems)
    End Sub

    ''' <summary>
    ''' Clears the editor's styles and selection, then rebuilds them from the active long-term
    ''' document. An item's color comes from the style whose DrawingItems list holds it. An empty
    ''' selectedPlanTypeName turns off plan-type filtering. When there is no active work page
    ''' nothing is rebuilt, but Draw still runs at the end.
    ''' </summary>
    Public Sub RefreshDiagram(Optional ByVal selectedPlanTypeName As String = "")
        If Me.Root.ActiveWorkPage IsNot Nothing Then
            Me._diagramDrawingEditer.DrawingStyles.Clear()
            Me._diagramDrawingEditer.SelectedItems.Clear()

            Dim firstGroup As Boolean = True
            Dim groupDocument As Belsara.DocumentObjects.GroupDocumentBase
            ' CType throws unless the active work page form derives from LongTermWorkPageFormBase,
            ' so this dialog is only usable from long-term pages.
            Dim longTermPage As LongTermWorkPageFormBase = CType(Me.Root.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase)
            groupDocument = longTermPage.ActiveLongTermDocument()
            If groupDocument IsNot Nothing Then
                Dim nonSelectedStyle As DiagramDrawingStyle
                ' nonSelectedStyle grays out rooms whose plan type does not match, and
                ' nonSelectedPlanTypeStyle grays out rooms that are not long-term. Both use the
                ' same colors but are kept as separate style objects.
                nonSelectedStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                Call Me._diagramDrawingEditer.DrawingStyles.Add(nonSelectedStyle)
                Dim nonSelectedPlanTypeStyle As DiagramDrawingStyle
                nonSelectedPlanTypeStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                Call Me._diagramDrawingEditer.DrawingStyles.Add(nonSelectedPlanTypeStyle)

                '「同じタイプの住戸を選択する」
                If Me.Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                    ' getEvaluationKey sets _evaluationKey only on the four long-term pages.
                    ' Nothing shown resets it to None, so once set it stays set for the dialog's
                    ' lifetime.
                    Call Me.getEvaluationKey()
                    If Me._evaluationKey <> Belsara.FixedDataObjects.EvaluationItemTypeKeys.None Then
                        For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits   'すべての有効 住戸が対象
                            ' Valid units that are not long-term are grayed, so in new-project
                            ' mode on those pages only rooms that need the long-term evaluation
                            ' keep a color.
                            If Not room.IsLongTerm(False) Then
                                For Each nonSelectedItem As DiagramDrawingItem In room.DrawingItems
                                    Call nonSelectedPlanTypeStyle.DrawingItems.Add(nonSelectedItem)
                                Next nonSelectedItem
                            End If
                        Next room
                    End If

                End If
                If selectedPlanTypeName.Length > 0 Then
                    For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                        For Each item As DiagramDrawingItem In room.DrawingItems
                            ' Matching rooms are deliberately left out of every gray style, so
                            ' they keep their group color, or none if they are unassigned.
                            Select Case room.PlanTypeName = selectedPlanTypeName
                                Case True
                                    '同じタイプの場合には 色を付ける
                                Case Else
                                    Call nonSelectedStyle.DrawingItems.Add(item)
                            End Select
                        Next item
                    Next room
                End If
                ' Each group gets its own style in its group color. The text color is the
                ' highlight text color on dark backgrounds and the normal control text color
                ' otherwise, for contrast.
                For Each group As Belsara.DocumentObjects.Group In groupDocument.Groups
                    Dim currentGroupStyle As DiagramDrawingStyle
                    currentGroupStyle = New DiagramDrawingStyle(group.GroupColor, If(ZALLALORConstants.IsDark(group.GroupColor) _
                        , SystemColors.HighlightText, SystemColors.ControlText), True)
                    Call Me._diagramDrawingEditer.DrawingStyles.Add(currentGroupStyle)
                    For Each room As DiagramRoom In group.UnitList
                        For Each item As DiagramDrawingItem In room.DrawingItems
                            ' With a plan-type filter active, a grouped room of another plan type
                            ' is grayed instead of drawn in its group's color.
                            If (selectedPlanTypeName.Length > 0) And (room.PlanTypeName <> selectedPlanTypeName) Then
                                Call nonSelectedStyle.DrawingItems.Add(item)
                            Else
                                ' Items of the active group are both colored and selected. The
                                ' first of them becomes the editor's ActiveItem.
                                ' _currentGroupStyle is only assigned here, so it changes only
                                ' when the active group contributes at least one item that passes
                                ' the filter.
                                If group Is groupDocument.ActiveGroup Then
                                    Me._currentGroupStyle = currentGroupStyle
                                    Call currentGroupStyle.DrawingItems.Add(item)
                                    Call Me._diagramDrawingEditer.SelectedItems.Add(item)
                                    If firstGroup Then
                                        firstGroup = False
                                        Me._diagramDrawingEditer.ActiveItem = item
                                    End If
                                Else
                                    Call currentGroupStyle.DrawingItems.Add(item)
                                End If
                            End If
                        Next item
                    Next room
                Next group
                ' With no active group, the filter is applied to every 住戸 room. The first 住戸 room
                ' whose items are in no style then becomes the focus. For example, if room A
                ' belongs to group 1 and room B is unstyled, the first item of B becomes
                ' ActiveItem.
                If groupDocument.ActiveGroup Is Nothing Then
                    'グループが未確定の場合にも色付けをする
                    If selectedPlanTypeName.Length > 0 Then
                        For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms
                            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                                For Each item As DiagramDrawingItem In room.DrawingItems
                                    If room.PlanTypeName <> selectedPlanTypeName Then
                                        Call nonSelectedStyle.DrawingItems.Add(item)
                                    End If
                                Next item
                            End If
                        Next room
                    End If

                    For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms
                        If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                            Dim selected As Boolean = False
                            For Each item As DiagramDrawingItem In room.DrawingItems
                                For Each style As DiagramDrawingStyle In Me._diagramDrawingEditer.DrawingStyles
                                    If style.DrawingItems.Contains(item) Then
                                        selected = True
                                        ' This only leaves the style loop; the item loop carries
                                        ' on, but selected stays True.
                                        Exit For
                                    End If
                                Next style
                            Next item
                            If Not selected Then
                                If room.DrawingItems.Count > 0 Then
                                    Me._diagramDrawingEditer.ActiveItem = room.DrawingItems(0)
                                    ' Leaves the room loop, so only the first unstyled room with
                                    ' at least one drawing item is made active.
                                    Exit For
                                End If
                            End If
                        End If
                    Next room
                End If
            End If
            ' In every mode except the new-project mode, this runs whether or not a group document
            ' exists. Any non-outdoor room that is not a modify target for the current work page
            ' is pulled out of every style and grayed, so only modify targets keep their color.
            If Me.Root.ActiveDocument.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                Dim nonSelectedStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                Call Me._diagramDrawingEditer.DrawingStyles.Add(nonSelectedStyle)
                Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom
                For Each room As DiagramRoom In Me.Root.ActiveDocument.DiagramRoot.Rooms
                    If room.RoomType <> DiagramRoom.RoomTypes.空間_屋外 Then
                        Dim nonModifyRoom As Boolean = False
                        ' Rooms with no modify record come back as Nothing and count as
                        ' non-targets, as do rooms whose record does not list this page's key.
                        modifyRoom = Me.Root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(room)
                        If modifyRoom Is Nothing Then
                            nonModifyRoom = True
                        Else
                            If modifyRoom.ModifyItems.Contains(Me.Root.ActiveWorkPage.Key) = False Then
                                nonModifyRoom = True
                            End If
                        End If
                        If nonModifyRoom Then
                            For Each item As DiagramDrawingItem In room.DrawingItems
                                For Each style As DiagramDrawingStyle In Me._diagramDrawingEditer.DrawingStyles
                                    If style.DrawingItems.Contains(item) Then
                                        ' Removing the item from every style before adding it to
                                        ' the gray style ensures its color comes only from the
                                        ' gray style.
                                        style.DrawingItems.Remove(item)
                                    End If
                                Next style
                                Call nonSelectedStyle.DrawingItems.Add(item)
                            Next item
                        End If
                    End If
                Next room
            End If
        End If
        ' Always redraws, including when no work page is active and no styles were rebuilt.
        Call Me._diagramDrawingEditer.Draw()
    End Sub

    ''' <summary>
    ''' Style of the active group as last set by RefreshDiagram. The OK handler skips this style
    ''' when looking for rooms that already belong to another group.
    ''' </summary>
    Private _currentGroupStyle As DiagramDrawingStyle = Nothing

    Public Property CurrentGroupStyle() As DiagramDrawingStyle
        Get
            Return Me._currentGroupStyle
        End Get
        Set(ByVal value As DiagramDrawingStyle)
            Me._currentGroupStyle = value
        End Set
    End Property

#Region "ツールストリップの設定"
    ''' <summary>
    ''' Attaches a command object to each of the four diagram controls through its Tag, then
    ''' collects all tool strip items and wires handlers by control type. The handlers read Tag when
    ''' they fire, so every control must carry its command before the user can click it.
    ''' </summary>
    Protected Sub InitializeToolStrip()
        Me._zoomComboBox.Tag = New DiagramZoomCommand(Nothing, Nothing, Me._diagramDrawingEditer)
        Me._zoomInButton.Tag = New DiagramZoomInCommand(Nothing, Nothing, Me._diagramDrawingEditer)
        Me._zoomOutButton.Tag = New DiagramZoomOutCommand(Nothing, Nothing, Me._diagramDrawingEditer)
        Me._allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, Me.Document.DiagramRoot, Me._diagramDrawingEditer)
        Me._toolStripItems = Belsara.CommandObjects.Command.GetToolStripItems(Me)  'まず、いったんすべてのToolStripItemsを取得
        Dim toolButton As ToolStripButton
        Dim toolComboBox As ToolStripComboBox
        Dim toolMenu As ToolStripMenuItem
        For Each item As ToolStripItem In Me._toolStripItems
            toolButton = TryCast(item, ToolStripButton)     'ToolStripButton抽出
            toolMenu = TryCast(item, ToolStripMenuItem)     'ToolStripMenu抽出
            toolComboBox = TryCast(item, ToolStripComboBox)     'ToolStripCombo抽出
            If toolButton IsNot Nothing Then
                AddHandler toolButton.Click, AddressOf toolButtonAndMenu_Click  'ボタンであれ。イベント登録
            ElseIf toolMenu IsNot Nothing Then
                AddHandler toolMenu.Click, AddressOf toolButtonAndMenu_Click    'メニューであれ。イベント登録
            ElseIf toolComboBox IsNot Nothing Then
                AddHandler toolComboBox.SelectedIndexChanged, AddressOf toolComboBox_SelectedIndexChanged   'コンボであれ。イベント登録
                ' Only editable combos get the Enter handler, because a DropDownList combo has no
                ' typed text to confirm.
                If toolComboBox.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    AddHandler toolComboBox.KeyDown, AddressOf toolComboBox_KeyDown 'Enterキーで「検索確定」できるように イベント登録
                End If
            End If
        Next item
    End Sub

    ''' <summary>
    ''' Nothing until InitializeToolStrip runs; RefreshToolStrip and the constructor both pass it to
    ''' RefreshToolStripItems.
    ''' </summary>
    Private _toolStripItems As List(Of System.Windows.Forms.ToolStripItem) = Nothing

    Private _diagramDrawingEditer As DiagramDrawingEditer = Nothing
    Public ReadOnly Property DiagramDrawingEditer() As DiagramDrawingEditer
        Get
            Return Me._diagramDrawingEditer
        End Get
    End Property

    ''' <summary>
    ''' Setting a non-empty name shows the plan type label and its title, and an empty name hides
    ''' both. This does not recolor the diagram; that needs a RefreshDiagram call with the same
    ''' name.
    ''' </summary>
    Public Property PlanTypeName() As String
        Get
            Return Me._planTypeLabel.Text
        End Get
        Set(ByVal value As String)
            Me._planTypeLabel.Text = value
            Me._planTypeLabel.Visible = (value.Length > 0)
            Me._planTypeTitleLabel.Visible = (value.Length > 0)
        End Set
    End Property
#End Region

    Private _mode As GroupConfirmDialogModeKeys = GroupConfirmDialogModeKeys.None
    ''' <summary>
    ''' The setter re-lays out the dialog. A value with no matching Case, such as None, stores the
    ''' mode but leaves the layout as it was.
    ''' </summary>
    Public Property Mode() As GroupConfirmDialogModeKeys
        Get
            Return Me._mode
        End Get
        Set(ByVal value As GroupConfirmDialogModeKeys)
            Me._mode = value
            Select Case Me._mode
                Case GroupConfirmDialogModeKeys.上書き保存
                    Me.Text = "上書き保存の確認"
                    Me._messageLabel.Text = "以下の内容で上書き保存します。"
                    Me._beforeLabel.Visible = True
                    Me._afterLabel.Visible = True
                    Me._beforeTextBox.Visible = True
                    ' The summary box goes directly under the before box. The form width is the
                    ' summary's right edge plus the left margin plus the frame width (Width minus
                    ' ClientSize.Width).
                    Me._summaryTextBox.Location = New Point(_beforeTextBox.Left, Me._beforeTextBox.Bottom + ZALLALORConstants.ControlMargin)
                    Me.Width = _summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    ' The height adds up the summary bottom, the diagram box, the cancel button,
                    ' four control margins, one left margin and the frame height. For example, 200
                    ' + 300 + 23 = 523, plus those margins and the border.
                    Me.Height = _summaryTextBox.Bottom + _diagramGroupBox.Height + _cancelButton.Height _
                        + (ZALLALORConstants.ControlMargin * 4) + ZALLALORConstants.FormMarginLeft + (Me.Height - Me.ClientSize.Height)
                    Me._diagramGroupBox.Location = New Point(_diagramGroupBox.Left, Me._summaryTextBox.Bottom + (ZALLALORConstants.ControlMargin * 3))
                    ' The diagram box starts three margins below the summary and stretches down to
                    ' one margin above the cancel button.
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin

                Case GroupConfirmDialogModeKeys.新規登録
                    Me.Text = "新規グループの割り当て"
                    Me._messageLabel.Text = "以下の内容で登録します。"
                    Me._beforeLabel.Visible = False
                    Me._afterLabel.Visible = False
                    Me._beforeTextBox.Visible = False
                    ' Without the before box, the summary moves up into its spot and aligns with
                    ' the group number label.
                    Me._summaryTextBox.Location = New Point(_groupNumberLabel.Left, Me._beforeTextBox.Top)
                    Me.Width = _summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    Me.Height = _summaryTextBox.Bottom + _diagramGroupBox.Height + _cancelButton.Height _
                        + (ZALLALORConstants.ControlMargin * 4) + ZALLALORConstants.FormMarginLeft + (Me.Height - Me.ClientSize.Height)
                    Me._diagramGroupBox.Location = New Point(_diagramGroupBox.Left, Me._summaryTextBox.Bottom + (ZALLALORConstants.ControlMargin * 3))
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin

                Case GroupConfirmDialogModeKeys.更新_住戸選択
                    Me.Text = "住戸の選択"
                    Me._messageLabel.Text = "対象の住戸を選択してください。"
                    Me._groupNumberLabel.Visible = False                 'グループ番号
                    Me._groupTitleLabel.Visible = False                 'グループNo：
                    Me._beforeLabel.Visible = False                     '(変更前)
                    Me._beforeTextBox.Visible = False                   '内容（変更前）テキストボックス
                    Me._afterLabel.Visible = False                      '(変更後)
                    Me._summaryLabel.Visible = False                    '設計内容の要約
                    Me._summaryTextBox.Visible = False                  '内容（変更後）テキストボックス
                    ' The size is still taken from the summary box even though it is now hidden,
                    ' so this mode keeps the same overall footprint.
                    Me.Width = _summaryTextBox.Right + ZALLALORConstants.FormMarginLeft + (Me.Width - Me.ClientSize.Width)
                    Me.Height = _summaryTextBox.Bottom + _diagramGroupBox.Height + _cancelButton.Height _
                        + (ZALLALORConstants.ControlMargin * 4) + ZALLALORConstants.FormMarginLeft + (Me.Height - Me.ClientSize.Height)
                    ' The diagram box is anchored below the message label instead, so it takes
                    ' over the space left by the hidden controls.
                    Me._diagramGroupBox.Location = New Point(_diagramGroupBox.Left, Me._messageLabel.Bottom + (ZALLALORConstants.ControlMargin * 3))
                    Me._diagramGroupBox.Height = Me._cancelButton.Top - Me._diagramGroupBox.Top - ZALLALORConstants.ControlMargin
            End Select
        End Set
    End Property

    Private _groupNumber As Integer = 0
    ''' <summary>
    ''' Zero means unassigned and shows 未確定 on dark gray. Any other value indexes the configured
    ''' group colors, so it must be a number the configuration knows.
    ''' </summary>
    Public Property GroupNumber() As Integer
        Get
            Return Me._groupNumber
        End Get
        Set(ByVal value As Integer)
            Me._groupNumber = value
            Dim groupColor As Color = Color.Gray
            If value = 0 Then
                Me._groupNumberLabel.Text = "未確定"
                groupColor = Color.DarkGray
            Else
                Me._groupNumberLabel.Text = Me._groupNumber.ToString
                groupColor = Me.Root.AppConfig.GroupColorInformations(Me._groupNumber).DisplayColor
            End If
            Me._groupNumberLabel.BackColor = groupColor
            Me._groupNumberLabel.ForeColor = If(ZALLALORConstants.IsDark(groupColor) _
                 , SystemColors.HighlightText, SystemColors.ControlText)
        End Set
    End Property

    Public Property Summary() As String
        Get
            Return Me._summaryTextBox.Text
        End Get
        Set(ByVal value As String)
            ' In overwrite mode the value is also copied into the before box. To show a different
            ' previous text, set PreviousSummary after Summary.
            If Me._mode = GroupConfirmDialogModeKeys.上書き保存 Then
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

    Private _modifyReason As Belsara.DocumentObjects.GroupModifyReasonKeys = Belsara.DocumentObjects.GroupModifyReasonKeys.None
    ''' <summary>
    ''' Filled only when the reason dialog in the OK handler is accepted, and reset to None when
    ''' that dialog is cancelled.
    ''' </summary>
    Public ReadOnly Property ModifyReason() As Belsara.DocumentObjects.GroupModifyReasonKeys
        Get
            Return Me._modifyReason
        End Get
    End Property
    Private _modifyReasonOtherText As String = ""
    Public ReadOnly Property ModifyReasonOtherText() As String
        Get
            Return Me._modifyReasonOtherText
        End Get
    End Property

#Region "ボタン クリックイベント"
    ''' <summary>
    ''' Runs a chain of checks; each Exit Sub leaves the dialog open with DialogResult still Cancel.
    ''' Only a run that passes every check reaches the OK close at the end.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        Dim cancel As Boolean = False

        '〔新規のみ〕追加選択範囲に 長期要否の評価対象となっている長期使用構造等が「要」ではない住戸
        '           （該当住戸に対し 長期使用構造等を割り当てようとしている場合）が含まれていた場合
        If Me.Root.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
            Dim selectedRooms() As DiagramRoom
            ' The selected rooms are recovered from the editor's selected drawing items.
            selectedRooms = Me.Root.ActiveDocument.DiagramRoot.Rooms.ToItems(Me._diagramDrawingEditer.SelectedItems)
            For Each room As DiagramRoom In selectedRooms
                If room.IsValidUnit Then
                    ' _evaluationKey is only ever set in new-project mode, so this test matches
                    ' the graying done in RefreshDiagram.
                    If _evaluationKey <> Belsara.FixedDataObjects.EvaluationItemTypeKeys.None Then
                        If Not room.IsLongTerm(False) Then
                            Dim msg As String = "選択範囲に 長期使用構造等が「要」ではない住戸" & ControlChars.NewLine _
                                                & "または 左記の内、適合しない住戸が含まれています。"
                            Call MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub    '処理中断する
                        End If
                    End If
                    '有効住戸は OK(後処理へ)
                End If
            Next room
            ' At least one selected room must be an evaluated unit. An empty selection also stops
            ' here, because hasUnit stays False.
            Dim hasUnit As Boolean = False
            For Each room As DiagramRoom In selectedRooms
                If room.IsNonEvaluateUnit = False Then
                    hasUnit = True
                    Exit For
                End If
            Next room
            If Not hasUnit Then
                Dim msg As String = "選択範囲に 評価対象外の住戸しかありません。"
                Call MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub    '処理中断する
            End If
        End If

        '〔更新_住戸検索のみ〕追加選択範囲に 変更対象住戸とはみなされていない住戸がある場合
        If Me.Root.ActiveDocument.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
            Dim selectedRooms() As DiagramRoom
            selectedRooms = Me.Root.ActiveDocument.DiagramRoot.Rooms.ToItems(Me._diagramDrawingEditer.SelectedItems)
            Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom
            For Each room As DiagramRoom In selectedRooms
                Dim nonModifyRoom As Boolean = False
                modifyRoom = Me.Root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(room)
                If modifyRoom Is Nothing Then
                    nonModifyRoom = True
                Else
                    If modifyRoom.ModifyItems.Contains(Me.Root.ActiveDocument.ActiveWorkPage.Key) = False Then
                        nonModifyRoom = True
                    End If
                End If
                If nonModifyRoom Then
                    Call MessageBox.Show("変更対象住戸以外のセルが選択されています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub    '処理中断する
                End If
            Next room
        End If

        Dim mode As EditModeKeys
        mode = CType(Me.Root.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase).EditMode

        'ここでは 新規の場合に既設定の住戸色クリアを行っていることになり、上書きの場合にはクリアをしない
        If mode = EditModeKeys.設計内容の変更 Or Not (Me._mode = GroupConfirmDialogModeKeys.更新_住戸選択) Then
            '仕上げ等の空間構成が入る場合、選択ルームに 階をまたぐ住戸がある場合の判断で形状が再定義されるため それを待つため後処理にもっていく
            Dim newEventArgs As New GroupConfirmDialog_OkButtonClickEventArgs
            newEventArgs.DDE = Me._diagramDrawingEditer
            newEventArgs.GroupNumber = Me.GroupNumber
            newEventArgs.Summary = Me._summaryTextBox.Text
            RaiseEvent OkButton_Clicked(newEventArgs)
            ' The handler's veto keeps the dialog open without running the later checks.
            cancel = newEventArgs.Cancel
        End If


        If Not cancel Then
            ' Applies only to room selection. For example, floor counts 2, 2, 3 set the reference
            ' to 2, and the third room sets floorCount to -1, which blocks the close.
            If (Me._mode = GroupConfirmDialogModeKeys.更新_住戸選択) Then
                '住戸の階数をチェックしてみる
                Dim selectedUnits() As DiagramRoom
                Dim floorCount As Integer = 0
                selectedUnits = Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(Me._diagramDrawingEditer.SelectedItems)
                For Each room As DiagramRoom In selectedUnits
                    If floorCount = 0 Then
                        floorCount = room.Floors.Count
                    Else
                        If room.Floors.Count <> floorCount Then
                            floorCount = -1
                            Exit For
                        End If
                    End If
                Next room
                If floorCount = -1 Then
                    Call MessageBox.Show("同じ設計内容に階層数の異なる住戸を混在させることはできません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub    '処理中断する
                End If
            End If


            ' Looks for a selected valid unit whose item sits in any style other than the active
            ' group's, including the gray styles. Any such hit counts as already assigned.
            Dim containsGroupDrawing As Boolean = False
            Dim rooms() As DiagramRoom
            rooms = Me.Root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(Me._diagramDrawingEditer.SelectedItems)
            For Each style As DiagramDrawingStyle In Me._diagramDrawingEditer.DrawingStyles
                If style IsNot Me._currentGroupStyle Then
                    For Each room As DiagramRoom In rooms
                        For Each groupItem As DiagramDrawingItem In room.DrawingItems
                            If style.DrawingItems.Contains(groupItem) Then
                                containsGroupDrawing = True
                                Exit For
                            End If
                        Next groupItem
                        If containsGroupDrawing Then Exit For
                    Next room
                End If
                If containsGroupDrawing Then Exit For
            Next style
            If containsGroupDrawing Then
                ' The default button is No, and any answer except Yes abandons the close.
                If MessageBox.Show("選択範囲には設計内容が割り当て済みの住戸が含まれています。" & ControlChars.NewLine _
                & "上書きされますがよろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation _
                , MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub    '処理中断する
                End If
            End If
            '変更の場合、No が付与されている案件でのみ 確認ダイアログを出す（新規の場合には出さない）
            If Me.Root.ActiveDocument.Properties.ReceiptNumber.Length > 0 _
                    AndAlso (mode = EditModeKeys.設計内容の変更 Or mode = EditModeKeys.設計内容の入力 And containsGroupDrawing) _
                    AndAlso Not (Me._mode = GroupConfirmDialogModeKeys.更新_住戸選択) Then
                Dim groupModifyReasonDialog As New GroupModifyReasonDialog
                groupModifyReasonDialog.ModifyReason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
                groupModifyReasonDialog.OtherText = ""
                ' The reason dialog is disposed on both paths. On cancel the stored reason is
                ' cleared so no stale reason survives.
                If groupModifyReasonDialog.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                    Me._modifyReason = Belsara.DocumentObjects.GroupModifyReasonKeys.None
                    Me._modifyReasonOtherText = ""
                    groupModifyReasonDialog.Dispose()
                    Exit Sub    '処理中断する
                Else
                    Me._modifyReason = groupModifyReasonDialog.ModifyReason
                    Me._modifyReasonOtherText = groupModifyReasonDialog.OtherText
                    groupModifyReasonDialog.Dispose()
                    groupModifyReasonDialog = Nothing
                End If
            End If
            ' This is the only place DialogResult becomes OK.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' None until getEvaluationKey sets it; the OK handler uses it to decide whether the long-term
    ''' check applies.
    ''' </summary>
    Private _evaluationKey As Belsara.FixedDataObjects.EvaluationItemTypeKeys = Belsara.FixedDataObjects.EvaluationItemTypeKeys.None
    Private _evaluatSectionName As String = ""

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The command comes from the item's Tag. After it runs, the whole tool strip is refreshed so
    ''' enabled and checked states follow the new editor state.
    ''' </summary>
    Private Sub toolButtonAndMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim toolItem As System.Windows.Forms.ToolStripItem = TryCast(sender, System.Windows.Forms.ToolStripItem)
        Dim command As Belsara.CommandObjects.Command = DirectCast(toolItem.Tag, Belsara.CommandObjects.Command)
        If command IsNot Nothing Then
            Call command.Click()
            Call Me.RefreshToolStrip()
        End If
    End Sub

    ''' <summary>
    ''' Hands the newly picked entry to the combo's command, for example a zoom level for the zoom
    ''' combo.
    ''' </summary>
    Private Sub toolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim toolCombo As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
        Dim command As Belsara.CommandObjects.Command = TryCast(toolCombo.Tag, Belsara.CommandObjects.Command)
        If command IsNot Nothing Then
            Call command.SelectedItem(toolCombo.SelectedItem)
            Call Me.RefreshToolStrip()
        End If
    End Sub

    ''' <summary>
    ''' Enter passes the combo's typed text to the command, so a typed value takes effect without
    ''' choosing from the list.
    ''' </summary>
    Private Sub toolComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim toolCombo As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
            Dim command As Belsara.CommandObjects.Command = TryCast(toolCombo.Tag, Belsara.CommandObjects.Command)
            If command IsNot Nothing Then
                Call command.EnterKeyDown(toolCombo.Text)
                Call Me.RefreshToolStrip()
            End If
        End If
    End Sub

    Public Sub RefreshToolStrip()
        Belsara.CommandObjects.Command.RefreshToolStripItems(Me._toolStripItems)
    End Sub
#End Region

#Region "フォーム共通処理"
    ''' <summary>
    ''' Runs after the constructor, so the saved location and size replace the size computed by the
    ''' Mode setter.
    ''' </summary>
    Private Sub GroupConfirmDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = Me.Root.AppConfig.GetFormLocation(Me)
        Me.Size = Me.Root.AppConfig.GetFormSize(Me)
        Call Me.Root.AppConfig.SetFormPosInScreen(Me)
    End Sub
    ''' <summary>
    ''' Stores the final bounds so the next Load can restore them.
    ''' </summary>
    Private Sub GroupConfirmDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Root.AppConfig.SetFormBounds(Me)
    End Sub

    ''' <summary>
    ''' Raised after the form is visible, so the owner's selection is made on an editor that is
    ''' already drawn. Overwrite mode never raises it.
    ''' </summary>
    Private Sub GroupConfirmDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me._mode = GroupConfirmDialogModeKeys.新規登録 Or Me._mode = GroupConfirmDialogModeKeys.更新_住戸選択 Then
            RaiseEvent InitializeRoomSelection(New InitializeRoomSelectionEventArgs(Me._diagramDrawingEditer))
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Sets the long-term evaluation key only when the active page is one of the four long-term
    ''' pages and has an active long-term document; otherwise it leaves the key unchanged.
    ''' </summary>
    Private Sub getEvaluationKey()
        If Me.Root.ActiveWorkPage IsNot Nothing Then
            Dim longTermPage As LongTermWorkPageFormBase = CType(Me.Root.ActiveWorkPage.WorkPageForm, LongTermWorkPageFormBase)
            If longTermPage.ActiveLongTermDocument IsNot Nothing Then
                Select Case Me.Root.ActiveWorkPage.Key
                    Case WorkPageKeys.長期_可変性, WorkPageKeys.長期_維持管理, WorkPageKeys.長期_高齢者, WorkPageKeys.長期_省エネ
                        Me._evaluationKey = Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否
                End Select
            End If
        End If
    End Sub
End Class
End Namespace
