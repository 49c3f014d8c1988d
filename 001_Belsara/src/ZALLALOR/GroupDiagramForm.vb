' Shows the active document's dwelling-unit diagram, coloured by the groups of the active unit
' work page, beside a list of those groups, in a window that can be docked into a host control or
' float as a tool window. RefreshGroupList is the central rebuild: it lazily creates the
' DiagramDrawingEditer, rebuilds the editor's drawing styles (a grey base style, then group
' styles, then a black highlight style), sets floor symbol flags, redraws, and then refills the
' list view while keeping the selected group. Tool strip items carry Command objects in their Tag;
' the generic click, selection and Enter handlers forward to those commands and then re-evaluate
' every item. Clicking a cell on the diagram resolves the room and its group and passes that group
' to the active DwellingUnitContainer. The constructor's order matters: RefreshGroupList creates
' the editor before InitializeToolStrip builds the commands that hold a reference to it.
Imports ZALLALOR
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.DialogObjects

Namespace ZALLALOR
''' <summary>
''' Keeps docking state, the diagram editor, the tool strip item list and the rooms to emphasise as
''' shared fields; most methods read the active work page afresh from _root instead of caching it.
''' </summary>
Public Class GroupDiagramForm

    Public Event AddGroupButton_Clicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

    ''' <summary>
    ''' Raised at the end of Docking, after the layout under the title label has been adjusted.
    ''' </summary>
    Public Event FormDocked()
    ''' <summary>
    ''' Raised at the end of Release, after the form has been shown as an owned top-level window.
    ''' </summary>
    Public Event FormFloated()
    ''' <summary>
    ''' Raised when a user close is turned into a hide by the FormClosing handler.
    ''' </summary>
    Public Event FormHide()
    ''' <summary>
    ''' Filled by InitializeToolStrip; it is still Nothing during the constructor's first
    ''' RefreshGroupList call, which is why that method checks it before refreshing.
    ''' </summary>
    Private _toolStripItems As List(Of ToolStripItem) = Nothing
    ''' <summary>
    ''' The control the form fills when docked; Docking makes it the form's Parent.
    ''' </summary>
    Private _targetContainer As Control = Nothing
    Private _root As Root = Nothing
    ''' <summary>
    ''' Mirrors whether the form is hosted in _targetContainer; Docking sets it True and Release
    ''' sets it False.
    ''' </summary>
    Private _docked As Boolean = False
    ''' <summary>
    ''' Holds no images; it is given to the list view only for its 16 by 16 ImageSize, which the
    ''' list view uses when sizing its rows.
    ''' </summary>
    Private _dummyImageList As ImageList = Nothing
    ''' <summary>
    ''' Created once, in the first RefreshGroupList call that finds an active document, and reused
    ''' by every later call and by the tool strip commands.
    ''' </summary>
    Private WithEvents _diagramDrawingEditer As DiagramDrawingEditer = Nothing
    ''' <summary>
    ''' Held True only while SetActiveGroup changes the list view selection in code.
    ''' </summary>
    Private _cancelGroupSelection As Boolean = False
    Private _location As Point = Nothing
    Private _size As Size = Nothing

    ''' <summary>
    ''' The root supplies configuration, the active document and the main window; the container is
    ''' the host used when docking.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal container As Control)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _root = root
        _targetContainer = container
        ' Created here rather than at its declaration, which is Nothing; RefreshGroupList reads
        ' its Count, so it must exist before the call below.
        _strongAppearanceRooms = New List(Of DiagramRoom)
        _diagramToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ' Each tool strip gets its own renderer and colour table instance.
        _diagramToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)
        _groupingToolStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
        _groupingToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        _dummyImageList = New ImageList
        _dummyImageList.ImageSize = New Size(16, 16)
        _groupListView.SmallImageList = _dummyImageList

        ' The title label shows only while docked, and its colours come from the application's
        ' environment colour settings.
        _titleLabel.ForeColor = _root.AppConfig.EnvironmentColors.HeaderLabelFore
        _titleLabel.BackColor = _root.AppConfig.EnvironmentColors.HeaderLabelBack

        ' Must run before InitializeToolStrip: this call creates _diagramDrawingEditer, and the
        ' zoom and select commands built there capture whatever that field holds at that moment,
        ' Nothing if no document was active.
        RefreshGroupList()
        InitializeToolStrip()
        ' Runs after the handlers are wired so the items start in the state the commands report.
        Command.RefreshToolStripItems(_toolStripItems)

    End Sub

    ''' <summary>
    ''' Returns Nothing until RefreshGroupList has run with an active document.
    ''' </summary>
    Public ReadOnly Property DiagramDrawingEditer() As DiagramDrawingEditer
        Get
            Return _diagramDrawingEditer
        End Get
    End Property


    ''' <summary>
    ''' Stores a Command in each item's Tag, collects the items through Command.GetToolStripItems,
    ''' and wires one generic handler per item kind; calling it a second time would attach every
    ''' handler twice.
    ''' </summary>
    Protected Sub InitializeToolStrip()
        _zoomComboBox.Tag = New DiagramZoomCommand(Nothing, Nothing, _diagramDrawingEditer)
        _zoomInButton.Tag = New DiagramZoomInCommand(Nothing, Nothing, _diagramDrawingEditer)
        _zoomOutButton.Tag = New DiagramZoomOutCommand(Nothing, Nothing, _diagramDrawingEditer)
        ' Bound to the DiagramRoot of the document active now; EditModeChanged replaces this
        ' command on entering the grouping mode and clears it on leaving.
        _allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, _root.ActiveDocument.DiagramRoot, _diagramDrawingEditer)

        _toolStripItems = Command.GetToolStripItems(Me)

        For Each item As ToolStripItem In _toolStripItems
            ' Only one of the three casts can succeed; items of any other kind get no handler.
            Dim button As ToolStripButton = TryCast(item, ToolStripButton)
            Dim menu As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            Dim combobox As ToolStripComboBox = TryCast(item, ToolStripComboBox)
            If button IsNot Nothing Then
                AddHandler button.Click, New EventHandler(AddressOf toolButtonAndMenu_Click)
            ElseIf menu IsNot Nothing Then
                AddHandler menu.Click, New EventHandler(AddressOf toolButtonAndMenu_Click)
            ElseIf combobox IsNot Nothing Then
                AddHandler combobox.SelectedIndexChanged, New EventHandler(AddressOf toolComboBox_SelectedIndexChanged)
                ' A DropDownList combo box cannot take typed text, so only editable combo boxes
                ' get the Enter key handler.
                If combobox.DropDownStyle <> ComboBoxStyle.DropDownList Then AddHandler combobox.KeyDown, New KeyEventHandler(AddressOf toolComboBox_KeyDown)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Matches by reference on each item's Tag and selects the first hit; if nothing matches, the
    ''' list is left with no selection. Passing Nothing matches the first item with no Tag, such as
    ''' the placeholder row.
    ''' </summary>
    Public Sub SetActiveGroup(ByVal gp As Group)

        _cancelGroupSelection = True

        ' Clearing first means a group that is not in the list leaves nothing selected rather than
        ' keeping the old selection.
        _groupListView.SelectedItems.Clear()

        For Each li As ListViewItem In _groupListView.Items
            If li.Tag Is gp Then
                li.Selected = True
                Exit For
            End If
        Next

        _cancelGroupSelection = False

    End Sub

    ''' <summary>
    ''' Turns the form into a child control of _targetContainer; if it is currently floating, its
    ''' bounds are saved first so Release can restore them.
    ''' </summary>
    Public Sub Docking()

        ' Parent is Nothing only while the form is top-level, so the bounds of a floating window
        ' are stored and a repeated Docking call does not overwrite them.
        If Me.Parent Is Nothing Then
            Me._root.AppConfig.SetFormBounds(Me)
        End If

        Me.SuspendLayout()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' TopLevel must be False before Parent is set, because Windows Forms rejects a top-level
        ' control as a child.
        Me.TopLevel = False
        Me.Parent = _targetContainer
        Me.Dock = DockStyle.Fill
        Me.Show()

        Me._docked = True
        Me._titleLabel.Visible = True
        Me.ResumeLayout(True)

        ' Moves the split container's top down to just below the title label while keeping its
        ' bottom edge: with Top 0, Height 300 and title Bottom 20, it becomes Height 280 and Top
        ' 20, still ending at 300; a second call gives the same result.
        Me._groupSplitContainer.Size = New Size(Me._groupSplitContainer.Width, Me._groupSplitContainer.Bottom - Me._titleLabel.Bottom)
        Me._groupSplitContainer.Top = Me._titleLabel.Bottom
        ' With the title label shown, the docking button sits one pixel below the top edge.
        Me._dockingButton.Location = New Point(Me._dockingButton.Left, 1)

        RaiseEvent FormDocked()

    End Sub

    ''' <summary>
    ''' Reverses Docking: hides the form, detaches it, makes it a sizable top-level tool window
    ''' again, and restores the size and location kept in the configuration.
    ''' </summary>
    Public Sub Release()

        Me.SuspendLayout()
        ' Hidden first so the switch to top-level does not show a half-laid-out window.
        Me.Visible = False
        Me.Parent = Nothing
        Me.Dock = DockStyle.None
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.TopLevel = True

        Me.Size = Me._root.AppConfig.GetFormSize(Me)
        Me.Location = Me._root.AppConfig.GetFormLocation(Me)
        Me.WindowState = FormWindowState.Normal
        ' Run after the stored size and location are applied so the configuration can adjust the
        ' final bounds against the screens.
        Me._root.AppConfig.SetFormPosInScreen(Me)
        ' Shown with the main window as owner, so it stays above that window and closes with it.
        Me.Show(Me._root.MainWindow)
        Me._docked = False
        Me._titleLabel.Visible = False
        Me.ResumeLayout(True)

        ' Undoes the shift made in Docking: the height becomes the old Bottom and the top moves up
        ' to the title label's Top; with the title at y 0, Top 20 and Height 280 become Top 0 and
        ' Height 300, keeping the bottom at 300.
        Me._groupSplitContainer.Size = New Size(Me._groupSplitContainer.Width, Me._groupSplitContainer.Bottom)
        Me._groupSplitContainer.Top = Me._titleLabel.Top
        ' Centres the button vertically in the tool strip with integer division: a 25 pixel strip
        ' and a 22 pixel button give (25 - 22) \ 2 = 1.
        Me._dockingButton.Location = New Point(Me._dockingButton.Left, (Me._diagramToolStrip.Height - Me._dockingButton.Height) \ 2)

        RaiseEvent FormFloated()

    End Sub

    Public ReadOnly Property Docked() As Boolean
        Get
            Return Me._docked
        End Get
    End Property

    ''' <summary>
    ''' Rooms drawn in the black highlight style at the end of RefreshGroupList; the form never adds
    ''' to it, so its contents come through the StrongAppearanceRooms property, which hands out this
    ''' list itself.
    ''' </summary>
    Private _strongAppearanceRooms As List(Of DiagramRoom) = Nothing
    Private _dockButtonRect As Rectangle = Nothing
    Public ReadOnly Property StrongAppearanceRooms() As List(Of DiagramRoom)
        Get
            Return _strongAppearanceRooms
        End Get
    End Property

    ''' <summary>
    ''' The flag is flipped here and then set again to the same value inside Docking or Release, so
    ''' it is correct whichever path runs.
    ''' </summary>
    Private Sub _dockingButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dockingButton.Click

        _docked = Not _docked

        If _docked Then
            Docking()
        Else
            Release()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the diagram styles and the group list for the current work page. If there is no
    ''' active document, only the list part runs. Each work page type decides which rooms go to the
    ''' grey base style and which colour each group gets.
    ''' </summary>
    Public Sub RefreshGroupList()
        ' Both flags stay False unless a unit work page of a matching type is active; they are
        ' pushed to the floor symbols just before drawing.
        Dim drawItem As Boolean = False
        Dim selectWindow As Boolean = False

        If _root.ActiveDocument IsNot Nothing Then


            If _diagramDrawingEditer Is Nothing Then
                ' Bound to the DrawingPage of the document active on this first call and to
                ' _diagramPanel, starting with the full-view zoom mode.
                _diagramDrawingEditer = New DiagramDrawingEditer(Me._root.ActiveDocument.DiagramRoot.DrawingPage, Me._diagramPanel, False, DiagramDrawingEditer.ZoomModes.全体表示)
                _diagramDrawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
                ' A cell change on the editor's grid is how a click on the diagram reaches
                ' _diagramDrawingEditer_SelectedItemsChanged.
                AddHandler _diagramDrawingEditer.Grid.AfterRowColChange, AddressOf _diagramDrawingEditer_SelectedItemsChanged
            End If

            If _root.ActiveWorkPage IsNot Nothing Then

                ' Styles are rebuilt from nothing on every call, so no style from the previous
                ' page or mode survives.
                Me._diagramDrawingEditer.DrawingStyles.Clear()

                '住戸選択系画面の場合
                Dim workPage As UnitWorkPageFormBase = _root.ActiveWorkPage.WorkPageForm
                ' The four fire-related pages turn on the refuge symbols; the security page turns
                ' on the gateway symbols instead.
                If TypeOf (workPage) Is UnitFireSensorAlarmOther OrElse _
                   TypeOf (workPage) Is UnitFireSafetyShape OrElse _
                   TypeOf (workPage) Is UnitFireSafetySmoke OrElse _
                   TypeOf (workPage) Is UnitFireEscape Then
                    drawItem = True
                ElseIf TypeOf (workPage) Is UnitSecurity Then
                    selectWindow = True
                End If

                ' Without an active unit document no base or group style is added, and only the
                ' highlight style below can appear.
                If workPage.ActiveUnitDocument IsNot Nothing Then

                    ' For this page the base grey style takes every valid unit whose 維持4_4
                    ' evaluation item is not selected, and each input group then gets its own
                    ' style.
                    If TypeOf (workPage) Is UnitRenewal Then

                        Dim drawingStyle As DiagramDrawingStyle
                        '一般住戸の明るい背景
                        drawingStyle = Nothing
                        drawingStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyle)
                        For Each dwRoom As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()
                            ' Units with the item selected are left out of the grey style here and
                            ' may still be added to it below in the modify-project case.
                            If Not dwRoom.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected Then
                                For Each drawItem0 As DiagramDrawingItem In dwRoom.DrawingItems
                                    drawingStyle.DrawingItems.Add(drawItem0)
                                Next
                            End If
                        Next

                        For Each renewalGroup As Group In CType(workPage, UnitRenewal).InputGroups
                            ' Only a positive arranged number has a configured colour; groups
                            ' numbered 0 or less get Color.Empty.
                            Dim gpColor As Color = If(renewalGroup.ArrangedGroupNumber > 0, Me._root.AppConfig.GroupColorInformations(renewalGroup.ArrangedGroupNumber).DisplayColor, Color.Empty)
                            Dim dw As DiagramRoom
                            Dim drawingStyleInput As DiagramDrawingStyle = Nothing
                            ' With the input edit mode and at least one emphasised room, the group
                            ' colour becomes a diagonal hatch on a transparent back; otherwise the
                            ' group is a solid colour with text chosen by IsDark.
                            If workPage.EditMode = EditModeKeys.設計内容の入力 And _strongAppearanceRooms.Count > 0 Then
                                '設計内容入力状態で選択住戸がある場合は、内装邸総の明るい背景上にグループカラー（濃い斜線）を表示する
                                drawingStyleInput = New DiagramDrawingStyle(Color.Transparent, _
                                                                            SystemColors.ControlText, _
                                                                            gpColor, Drawing2D.HatchStyle.LightUpwardDiagonal, True)
                            Else
                                drawingStyleInput = New DiagramDrawingStyle(gpColor, _
                                                                            If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText), _
                                                                            True)
                            End If
                            Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyleInput)

                            For Each dw In renewalGroup.UnitList
                                ' Emphasised rooms are skipped here because the black highlight
                                ' style added after this block draws them.
                                If Not Me._strongAppearanceRooms.Contains(dw) Then
                                    ' In a new project every unit of the group takes the group
                                    ' style; otherwise only units whose modify record lists
                                    ' 住戸_更新対策 do, and the rest fall back to the grey base style.
                                    If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                        For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                            drawingStyleInput.DrawingItems.Add(drawItem0)
                                        Next
                                    Else
                                        '新設改修時

                                        Dim mdRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(dw)
                                        For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                            If mdRoom IsNot Nothing AndAlso mdRoom.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) Then
                                                drawingStyleInput.DrawingItems.Add(drawItem0)
                                            Else
                                                drawingStyle.DrawingItems.Add(drawItem0)
                                            End If
                                        Next

                                    End If
                                End If
                            Next

                        Next
                    ElseIf TypeOf (workPage) Is UnitLightEnvironment Then
                        Dim drawingStyle As DiagramDrawingStyle
                        '一般住戸の明るい背景
                        drawingStyle = Nothing
                        drawingStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyle)

                        ' The page is read again from the active document's work page and cast;
                        ' this assumes it is the same UnitLightEnvironment instance matched above.
                        Dim gpWorkPage As UnitLightEnvironment = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitLightEnvironment)
                        ' Collects one group per positive arranged number, keyed and ordered
                        ' ascending by that number; the first group found with a number wins.
                        Dim sorted As New SortedList(Of Integer, Group)
                        For Each dw As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()
                            ' Only valid units whose 光視7_1 item is not selected join the grey base
                            ' style.
                            If Not dw.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected Then
                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                    drawingStyle.DrawingItems.Add(drawItem0)
                                Next
                            End If
                        Next
                        For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                            ' Groups numbered 0 or less never enter the list, so they get no style
                            ' and their units are not drawn in a group colour.
                            If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                                sorted.Add(gp.ArrangedGroupNumber, gp)
                            End If
                        Next
                        ' For each number in ascending order, every group carrying that number
                        ' gets a style: with numbers 2, 1, 2 and 0 the keys are 1 and 2, giving
                        ' one style for the group numbered 1, two for the groups numbered 2, and
                        ' none for the group numbered 0.
                        For Each pair As KeyValuePair(Of Integer, Group) In sorted
                            For Each groupItem As Group In gpWorkPage.ActiveUnitDocument.Groups
                                If groupItem.ArrangedGroupNumber = pair.Key Then
                                    ' The Window default is always replaced, since every key in
                                    ' the sorted list is greater than 0.
                                    Dim gpColor As Color = SystemColors.Window
                                    If groupItem.ArrangedGroupNumber > 0 Then
                                        gpColor = Me._root.AppConfig.GroupColorInformations(groupItem.ArrangedGroupNumber).DisplayColor
                                    End If
                                    Dim drawingStyleInput As New DiagramDrawingStyle(gpColor, _
                                                                                     If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText), _
                                                                                     True)
                                    Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyleInput)

                                    For Each dw As DiagramRoom In groupItem.UnitList

                                        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                            For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                drawingStyleInput.DrawingItems.Add(drawItem0)
                                            Next
                                        Else
                                            '新設改修時

                                            Dim mdRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(dw)
                                            ' Unlike the renewal branch, the key checked here is
                                            ' the active work page's own key.
                                            If mdRoom IsNot Nothing AndAlso mdRoom.ModifyItems.Contains(Me._root.ActiveDocument.ActiveWorkPage.Key) Then
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyleInput.DrawingItems.Add(drawItem0)
                                                Next
                                            Else
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyle.DrawingItems.Add(drawItem0)
                                                Next
                                            End If
                                        End If
                                    Next

                                End If
                            Next
                        Next

                    ElseIf TypeOf (workPage) Is UnitSoundHeavyFloor Then

                        Dim drawingStyle As DiagramDrawingStyle
                        '一般住戸の明るい背景
                        drawingStyle = Nothing
                        drawingStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyle)

                        ' Same structure as the light-environment branch, with 音8_1 deciding which
                        ' units join the grey base style.
                        Dim gpWorkPage As UnitSoundHeavyFloor = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitSoundHeavyFloor)
                        Dim sorted As New SortedList(Of Integer, Group)
                        For Each dw As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()
                            ' Units with 音8_1 selected stay out of the base style unless the
                            ' modify check below sends them there.
                            If Not dw.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_1).Selected Then
                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                    drawingStyle.DrawingItems.Add(drawItem0)
                                Next
                            End If
                        Next
                        For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                            If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                                sorted.Add(gp.ArrangedGroupNumber, gp)
                            End If
                        Next
                        For Each pair As KeyValuePair(Of Integer, Group) In sorted
                            For Each groupItem As Group In gpWorkPage.ActiveUnitDocument.Groups
                                If groupItem.ArrangedGroupNumber = pair.Key Then
                                    Dim gpColor As Color = SystemColors.Window
                                    If groupItem.ArrangedGroupNumber > 0 Then
                                        gpColor = Me._root.AppConfig.GroupColorInformations(groupItem.ArrangedGroupNumber).DisplayColor
                                    End If
                                    Dim drawingStyleInput As New DiagramDrawingStyle(gpColor, _
                                                                                     If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText), _
                                                                                     True)
                                    Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyleInput)

                                    For Each dw As DiagramRoom In groupItem.UnitList

                                        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                            For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                drawingStyleInput.DrawingItems.Add(drawItem0)
                                            Next
                                        Else
                                            '新設改修時

                                            Dim mdRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(dw)
                                            If mdRoom IsNot Nothing AndAlso mdRoom.ModifyItems.Contains(Me._root.ActiveDocument.ActiveWorkPage.Key) Then
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyleInput.DrawingItems.Add(drawItem0)
                                                Next
                                            Else
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyle.DrawingItems.Add(drawItem0)
                                                Next
                                            End If
                                        End If
                                    Next

                                End If
                            Next
                        Next

                    ElseIf TypeOf (workPage) Is UnitSoundLightFloor Then

                        Dim drawingStyle As DiagramDrawingStyle
                        '一般住戸の明るい背景
                        drawingStyle = Nothing
                        drawingStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyle)

                        ' Same structure again, with 音8_2 deciding the grey base style.
                        Dim gpWorkPage As UnitSoundLightFloor = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitSoundLightFloor)
                        Dim sorted As New SortedList(Of Integer, Group)
                        For Each dw As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()
                            If Not dw.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_2).Selected Then
                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                    drawingStyle.DrawingItems.Add(drawItem0)
                                Next
                            End If
                        Next
                        For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                            If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                                sorted.Add(gp.ArrangedGroupNumber, gp)
                            End If
                        Next
                        For Each pair As KeyValuePair(Of Integer, Group) In sorted
                            For Each groupItem As Group In gpWorkPage.ActiveUnitDocument.Groups
                                If groupItem.ArrangedGroupNumber = pair.Key Then
                                    Dim gpColor As Color = SystemColors.Window
                                    If groupItem.ArrangedGroupNumber > 0 Then
                                        gpColor = Me._root.AppConfig.GroupColorInformations(groupItem.ArrangedGroupNumber).DisplayColor
                                    End If
                                    Dim drawingStyleInput As New DiagramDrawingStyle(gpColor, _
                                                                                     If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText), _
                                                                                     True)
                                    Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyleInput)

                                    For Each dw As DiagramRoom In groupItem.UnitList

                                        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                            For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                drawingStyleInput.DrawingItems.Add(drawItem0)
                                            Next
                                        Else
                                            '新設改修時

                                            Dim mdRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(dw)
                                            If mdRoom IsNot Nothing AndAlso mdRoom.ModifyItems.Contains(Me._root.ActiveDocument.ActiveWorkPage.Key) Then
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyleInput.DrawingItems.Add(drawItem0)
                                                Next
                                            Else
                                                For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                                    drawingStyle.DrawingItems.Add(drawItem0)
                                                Next
                                            End If
                                        End If
                                    Next

                                End If
                            Next
                        Next
                    Else

                        ' All other unit pages: the base grey style takes units whose
                        ' page-specific evaluation item is not selected, and every group then gets
                        ' a style in its own GroupColor.
                        Dim drawingStyle As DiagramDrawingStyle
                        '一般住戸の明るい背景
                        drawingStyle = Nothing
                        drawingStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                        Me._diagramDrawingEditer.DrawingStyles.Add(drawingStyle)


                        '×点の非表示
                        '住戸単位評価項目が選択されている住戸
                        Dim evaluate As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None
                        ' Select Case True runs the first case whose TypeOf test holds; pages not
                        ' listed leave the key at None, and then no unit joins the base style in
                        ' this step.
                        Select Case True
                            Case TypeOf (workPage) Is UnitFireSensorAlarm
                                evaluate = EvaluationItemTypeKeys.火災2_1
                            Case TypeOf (workPage) Is UnitFireSensorAlarmOther
                                evaluate = EvaluationItemTypeKeys.火災2_2
                            ' The smoke and shape pages both map to 火災2_3.
                            Case TypeOf (workPage) Is UnitFireSafetySmoke
                                evaluate = EvaluationItemTypeKeys.火災2_3
                            Case TypeOf (workPage) Is UnitFireSafetyShape
                                evaluate = EvaluationItemTypeKeys.火災2_3
                            Case TypeOf (workPage) Is UnitFireEscape
                                evaluate = EvaluationItemTypeKeys.火災2_4
                            Case TypeOf (workPage) Is UnitFireRank
                                evaluate = EvaluationItemTypeKeys.火災2_7
                            Case TypeOf (workPage) Is UnitThermal
                                evaluate = EvaluationItemTypeKeys.温熱5_1
                            Case TypeOf (workPage) Is UnitThermalPrimaryEnergy
                                evaluate = EvaluationItemTypeKeys.温熱5_2
                            Case TypeOf (workPage) Is UnitAirFormaldehyde
                                evaluate = EvaluationItemTypeKeys.空気6_1
                            Case TypeOf (workPage) Is UnitAirVentilation
                                evaluate = EvaluationItemTypeKeys.空気6_2
                            Case TypeOf (workPage) Is UnitSoundWall
                                evaluate = EvaluationItemTypeKeys.音8_3
                            Case TypeOf (workPage) Is UnitSoundOpening
                                evaluate = EvaluationItemTypeKeys.音8_4
                            Case TypeOf (workPage) Is UnitOldPersonExclusive
                                evaluate = EvaluationItemTypeKeys.高齢9_1
                            Case TypeOf (workPage) Is UnitOldPersonCommon
                                evaluate = EvaluationItemTypeKeys.高齢9_2
                            Case TypeOf (workPage) Is UnitSecurity
                                evaluate = EvaluationItemTypeKeys.防犯10_1
                        End Select
                        If evaluate <> EvaluationItemTypeKeys.None Then
                            For Each dwRoom As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx()
                                If Not dwRoom.EvaluationItemSelectedStates(evaluate).Selected Then
                                    For Each drawItem0 As DiagramDrawingItem In dwRoom.DrawingItems
                                        drawingStyle.DrawingItems.Add(drawItem0)
                                    Next
                                End If
                            Next
                        End If

                        ' No de-duplication here: each group gets its own style in the order the
                        ' unit document holds them, including groups that share a colour.
                        For Each gp As Group In workPage.ActiveUnitDocument.Groups
                            '通常の画面の場合はすべてグループカラーで表示する
                            Dim gpColor As New DiagramDrawingStyle(gp.GroupColor, If(ZALLALORConstants.IsDark(gp.GroupColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                            Me._diagramDrawingEditer.DrawingStyles.Add(gpColor)
                            For Each dw As DiagramRoom In gp.UnitList
                                If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                    For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                        gpColor.DrawingItems.Add(drawItem0)
                                    Next
                                Else
                                    '新設改修時

                                    Dim mdRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(dw)
                                    ' In a modify project only units whose record lists the active
                                    ' page key take the group colour; others go to the grey base
                                    ' style.
                                    If mdRoom IsNot Nothing AndAlso mdRoom.ModifyItems.Contains(Me._root.ActiveDocument.ActiveWorkPage.Key) Then
                                        For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                            gpColor.DrawingItems.Add(drawItem0)
                                        Next
                                    Else
                                        For Each drawItem0 As DiagramDrawingItem In dw.DrawingItems
                                            drawingStyle.DrawingItems.Add(drawItem0)
                                        Next
                                    End If
                                End If
                            Next
                        Next
                    End If

                End If
            End If

            ' Cleared on every refresh so no stale selection remains after the styles are rebuilt.
            _diagramDrawingEditer.SelectedItems.Clear()

            '強調表示がある場合は、DiagramDrawingItemを追加する
            If _strongAppearanceRooms.Count > 0 Then
                ' Added after every other style; outside the renewal page, emphasised rooms also
                ' stay in their group styles, so their items appear in both.
                Dim bgColor As Color = Color.Black
                Dim hlDrawingStyle As New DiagramDrawingStyle(bgColor, If(ZALLALORConstants.IsDark(bgColor), SystemColors.HighlightText, SystemColors.ControlText), True)
                Me._diagramDrawingEditer.DrawingStyles.Add(hlDrawingStyle)

                For Each room As DiagramRoom In _strongAppearanceRooms
                    For Each drawItem0 As DiagramDrawingItem In room.DrawingItems
                        hlDrawingStyle.DrawingItems.Add(drawItem0)
                    Next
                Next
            End If


            ' Set before RefreshDrawingObject so the rebuilt floor objects reflect the current
            ' page; with no work page both symbols are switched off.
            _root.ActiveDocument.DiagramRoot.Floors.ShowRefugeSimbol = drawItem
            _root.ActiveDocument.DiagramRoot.Floors.ShowGatewaySimbol = selectWindow
            _root.ActiveDocument.DiagramRoot.Floors.RefreshDrawingObject()

            ' A single redraw after all styles and symbols are in place.
            Me._diagramDrawingEditer.Draw()
        End If

        With Me._groupListView.Items
            ' Captured before Clear so the same group instance can be reselected after the rows
            ' are rebuilt.
            Dim selectedGroup As Group = Nothing
            If Me._groupListView.SelectedItems.Count > 0 AndAlso TypeOf (Me._groupListView.SelectedItems(0).Tag) Is Group Then selectedGroup = CType(Me._groupListView.SelectedItems(0).Tag, Group)
            .Clear()

            ' The light-environment and both floor-sound pages list one row per positive arranged
            ' number, showing that number and the Summary of the first group with it, while the
            ' diagram draws every group sharing the number.
            If Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitLightEnvironment Then
                Dim gpWorkPage As UnitLightEnvironment = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitLightEnvironment)

                Dim sorted As New SortedList(Of Integer, Group)
                For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                    If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                        sorted.Add(gp.ArrangedGroupNumber, gp)
                    End If
                Next

                ''グループリストビュー
                Dim refreshCnt As Integer = Me._groupListView.Columns.Count
                ' A third column, if present, is dropped so exactly two remain; the code expects
                ' at least two columns to exist.
                If refreshCnt = 3 Then Me._groupListView.Columns.RemoveAt(2)
                Me._groupListView.Columns(0).Text = "グループ"
                Me._groupListView.Columns(0).Width = 50
                Me._groupListView.Columns(1).Text = "設計内容の要約"
                ' The summary column takes the list width minus 70: a 300 pixel list gives 300 -
                ' 50 - 20 = 230.
                Me._groupListView.Columns(1).Width = Me._groupListView.Width - 50 - 20
                Me._groupListView.Columns(1).TextAlign = HorizontalAlignment.Left


                If Me._root.ActiveDocument IsNot Nothing AndAlso Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing Then

                    For Each pair As KeyValuePair(Of Integer, Group) In sorted

                        ' The row text is the arranged number, which DrawSubItem also paints for
                        ' these pages.
                        Dim lvItem As ListViewItem = .Add(pair.Value.ArrangedGroupNumber.ToString)
                        lvItem.Tag = pair.Value
                        lvItem.SubItems.Add(New ListViewItem.ListViewSubItem(lvItem, pair.Value.Summary))
                        If selectedGroup IsNot Nothing AndAlso pair.Value Is selectedGroup Then
                            lvItem.Selected = True
                        End If
                    Next
                End If

            ElseIf Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundHeavyFloor Then
                Dim gpWorkPage As UnitSoundHeavyFloor = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitSoundHeavyFloor)

                Dim sorted As New SortedList(Of Integer, Group)
                For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                    If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                        sorted.Add(gp.ArrangedGroupNumber, gp)
                    End If
                Next

                ''グループリストビュー
                Dim refreshCnt As Integer = Me._groupListView.Columns.Count
                If refreshCnt = 3 Then Me._groupListView.Columns.RemoveAt(2)
                Me._groupListView.Columns(0).Text = "グループ"
                Me._groupListView.Columns(0).Width = 50
                Me._groupListView.Columns(1).Text = "設計内容の要約"
                Me._groupListView.Columns(1).Width = Me._groupListView.Width - 50 - 20
                Me._groupListView.Columns(1).TextAlign = HorizontalAlignment.Left


                If Me._root.ActiveDocument IsNot Nothing AndAlso Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing Then

                    For Each pair As KeyValuePair(Of Integer, Group) In sorted

                        Dim lvItem As ListViewItem = .Add(pair.Value.ArrangedGroupNumber.ToString)
                        lvItem.Tag = pair.Value
                        lvItem.SubItems.Add(New ListViewItem.ListViewSubItem(lvItem, pair.Value.Summary))
                        If selectedGroup IsNot Nothing AndAlso pair.Value Is selectedGroup Then
                            lvItem.Selected = True
                        End If
                    Next
                End If

            ElseIf Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundLightFloor Then
                Dim gpWorkPage As UnitSoundLightFloor = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitSoundLightFloor)

                Dim sorted As New SortedList(Of Integer, Group)
                For Each gp As Group In gpWorkPage.ActiveUnitDocument.Groups
                    If gp.ArrangedGroupNumber > 0 AndAlso Not sorted.ContainsKey(gp.ArrangedGroupNumber) Then
                        sorted.Add(gp.ArrangedGroupNumber, gp)
                    End If
                Next

                ''グループリストビュー
                Dim refreshCnt As Integer = Me._groupListView.Columns.Count
                If refreshCnt = 3 Then Me._groupListView.Columns.RemoveAt(2)
                Me._groupListView.Columns(0).Text = "グループ"
                Me._groupListView.Columns(0).Width = 50
                Me._groupListView.Columns(1).Text = "設計内容の要約"
                Me._groupListView.Columns(1).Width = Me._groupListView.Width - 50 - 20
                Me._groupListView.Columns(1).TextAlign = HorizontalAlignment.Left


                If Me._root.ActiveDocument IsNot Nothing AndAlso Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing Then

                    For Each pair As KeyValuePair(Of Integer, Group) In sorted

                        Dim lvItem As ListViewItem = .Add(pair.Value.ArrangedGroupNumber.ToString)
                        lvItem.Tag = pair.Value
                        lvItem.SubItems.Add(New ListViewItem.ListViewSubItem(lvItem, pair.Value.Summary))
                        If selectedGroup IsNot Nothing AndAlso pair.Value Is selectedGroup Then
                            lvItem.Selected = True
                        End If
                    Next
                End If

            Else
                '通常画面
                ''グループリストビュー
                Dim refreshCnt As Integer = Me._groupListView.Columns.Count
                If refreshCnt = 3 Then Me._groupListView.Columns.RemoveAt(2)
                Me._groupListView.Columns(0).Text = "グループ"
                Me._groupListView.Columns(0).Width = 50
                Me._groupListView.Columns(1).Text = "設計内容の要約"
                Me._groupListView.Columns(1).Width = Me._groupListView.Width - 50 - 20
                Me._groupListView.Columns(1).TextAlign = HorizontalAlignment.Left


                If Me._root.ActiveDocument IsNot Nothing AndAlso Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing Then

                    ' The cast assumes the work page form is a UnitWorkPageFormBase; a page
                    ' without a unit document lists nothing.
                    Dim unitDocument As GroupDocumentBase = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ActiveUnitDocument

                    If unitDocument IsNot Nothing Then
                        For Each gp As Group In unitDocument.Groups
                            ' IndexOf is zero-based, so the first group shows 1.
                            Dim lvItem As ListViewItem = .Add((gp.IndexOf + 1).ToString)
                            lvItem.Tag = gp
                            lvItem.SubItems.Add(New ListViewItem.ListViewSubItem(lvItem, gp.Summary))
                            If selectedGroup IsNot Nothing AndAlso gp Is selectedGroup Then
                                lvItem.Selected = True
                            End If
                        Next
                    End If
                End If
            End If

            ' The placeholder row has no Tag, so DrawSubItem draws it by default and selection
            ' code that looks for a Group ignores it.
            If .Count = 0 Then
                Dim lvItem As ListViewItem = .Add("")
                lvItem.SubItems.Add(New ListViewItem.ListViewSubItem(lvItem, "設計内容が登録されていません"))
            End If

        End With

        ' Still Nothing during the constructor's first call, because InitializeToolStrip runs
        ' afterwards.
        If _toolStripItems IsNot Nothing Then
            Command.RefreshToolStripItems(_toolStripItems)
        End If

        ' Needs at least two rows: the placeholder alone, or a single group, leaves sorting
        ' disabled.
        Me._sortGroupToolStripButton.Enabled = Me._groupListView.Items.Count > 1
        RefreshSortButtonVisible()

    End Sub

    ''' <summary>
    ''' Switches the layout between the grouping mode, where the group pane sits directly on the
    ''' form and the diagram becomes editable, and other modes, where both panes sit in the split
    ''' container and the diagram is view-only.
    ''' </summary>
    Public Sub EditModeChanged(ByVal newMode As EditModeKeys)

        If newMode = EditModeKeys.グループの分類 Then

            Me._groupPanePanel.Parent = Me
            Me._groupSplitContainer.Visible = False
            Me._titleLabel.Visible = False
            Me._allUnitSelectButton.Visible = True
            ' Rebuilt on every entry to this mode, so it uses the DiagramRoot and editor current
            ' at that time.
            Me._allUnitSelectButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, Me._root.ActiveDocument.DiagramRoot, _diagramDrawingEditer)

            If _diagramDrawingEditer IsNot Nothing Then
                _diagramDrawingEditer.IsViewerMode = False
            End If
        Else
            ' Both panes are put back into the split container halves, undoing any move made for
            ' the grouping mode.
            Me._diagramPanePanel.Parent = Me._groupSplitContainer.Panel1
            Me._groupPanePanel.Parent = Me._groupSplitContainer.Panel2
            Me._groupSplitContainer.Visible = True
            Me._titleLabel.Visible = True
            Me._allUnitSelectButton.Visible = False

            ' Leaving the grouping mode drops the active diagram item so no selection carries over
            ' into viewer mode.
            Me.DiagramDrawingEditer.ActiveItem = Nothing
            Me._allUnitSelectButton.Visible = False
            Me._allUnitSelectButton.Tag = Nothing

            If _diagramDrawingEditer IsNot Nothing Then
                _diagramDrawingEditer.IsViewerMode = True
            End If

        End If

        ' ページはこの後で新しいモードを受け取るので、ボタンは newMode から決める
        RefreshSortButtonVisible(newMode)

    End Sub

    ''' <summary>
    ''' Reads the edit mode from the active page; with no active work page the sort button is simply
    ''' hidden.
    ''' </summary>
    Private Sub RefreshSortButtonVisible()

        '20240125 v10.23対応 UnitRenewal参照を変更
        If Me._root.ActiveDocument.ActiveWorkPage IsNot Nothing Then
            RefreshSortButtonVisible(CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).EditMode)
        Else
            _sortGroupToolStripButton.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' 並べ替えのボタンは設計内容の入力の間は隠す
    ''' </summary>
    Private Sub RefreshSortButtonVisible(ByVal editMode As EditModeKeys)
        ' Visibility is set separately from the Enabled state that RefreshGroupList sets from the
        ' row count.
        _sortGroupToolStripButton.Visible = editMode <> EditModeKeys.設計内容の入力
    End Sub

    ''' <summary>
    ''' These draw events fire only with owner drawing on; headers keep the standard look.
    ''' </summary>
    Private Sub _groupListView_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles _groupListView.DrawColumnHeader
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Owner-draws only the first column of rows tagged with a Group, as a colour swatch with the
    ''' number centred; every other cell uses default drawing.
    ''' </summary>
    Private Sub _groupListView_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles _groupListView.DrawSubItem

        If e.ColumnIndex = 0 Then
            If TypeOf (e.Item.Tag) Is Group Then

                Dim gp As Group = CType(e.Item.Tag, Group)
                Dim gpColor As Color = gp.GroupColor
                Dim rct As Rectangle = e.Bounds
                ' Shrinking by 1 in width and 2 in height keeps the black outline inside the cell.
                rct.Width = rct.Width - 1
                rct.Height = rct.Height - 2
                With e.Graphics
                    '火災報知設備の場合は背景色はグレー
                    If _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitRenewal Then
                        ' In the grouping mode the swatch uses the configured colour of the
                        ' arranged number, or ControlDark when the number is 0 or less; in other
                        ' modes it uses the group's own colour.
                        If CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitRenewal).EditMode = EditModeKeys.グループの分類 Then
                            If gp.ArrangedGroupNumber > 0 Then
                                gpColor = Me._root.AppConfig.GroupColorInformations(gp.ArrangedGroupNumber).DisplayColor
                            Else
                                gpColor = SystemColors.ControlDark
                            End If
                        Else
                            gpColor = gp.GroupColor
                        End If
                        Using gpBrush As New SolidBrush(gpColor)
                            .FillRectangle(gpBrush, rct)
                            .DrawRectangle(Pens.Black, rct)
                        End Using
                        Dim fontBackColor As Color = If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText)
                        Dim strSize As SizeF = .MeasureString(gp.Number.ToString, Me._groupListView.Font)
                        Using foreBrush As New SolidBrush(fontBackColor)
                            Dim str As String = e.Item.Text
                            ' Centred with integer division, which rounds each operand to a whole
                            ' number first: a cell at Left 0 and 50 wide with text 10 wide gives a
                            ' left edge of 20.
                            .DrawString(str, Me._groupListView.Font, foreBrush, e.Bounds.Left + (e.Bounds.Width - strSize.Width) \ 2, e.Bounds.Top + (e.Bounds.Height - strSize.Height) \ 2)
                        End Using
                    ElseIf _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitLightEnvironment Then

                        ' Rows on this page come only from groups with a positive arranged number,
                        ' so the colour lookup always gets a positive index.
                        gpColor = Me._root.AppConfig.GroupColorInformations(gp.ArrangedGroupNumber).DisplayColor
                        Using gpBrush As New SolidBrush(gpColor)
                            .FillRectangle(gpBrush, rct)
                            .DrawRectangle(Pens.Black, rct)
                        End Using
                        Dim fontBackColor As Color = If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText)
                        Dim strSize As SizeF = .MeasureString(gp.ArrangedGroupNumber.ToString, Me._groupListView.Font)
                        Using foreBrush As New SolidBrush(fontBackColor)
                            .DrawString(gp.ArrangedGroupNumber.ToString, Me._groupListView.Font, foreBrush, e.Bounds.Left + (e.Bounds.Width - strSize.Width) \ 2, e.Bounds.Top + (e.Bounds.Height - strSize.Height) \ 2)
                        End Using
                    ElseIf _root.ActiveDocument.ActiveWorkPage IsNot Nothing AndAlso (TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundHeavyFloor OrElse _
                        TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitSoundLightFloor) Then
                        gpColor = Me._root.AppConfig.GroupColorInformations(gp.ArrangedGroupNumber).DisplayColor
                        Using gpBrush As New SolidBrush(gpColor)
                            .FillRectangle(gpBrush, rct)
                            .DrawRectangle(Pens.Black, rct)
                        End Using
                        Dim fontBackColor As Color = If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText)
                        Dim strSize As SizeF = .MeasureString(gp.ArrangedGroupNumber.ToString, Me._groupListView.Font)
                        Using foreBrush As New SolidBrush(fontBackColor)
                            .DrawString(gp.ArrangedGroupNumber.ToString, Me._groupListView.Font, foreBrush, e.Bounds.Left + (e.Bounds.Width - strSize.Width) \ 2, e.Bounds.Top + (e.Bounds.Height - strSize.Height) \ 2)
                        End Using
                    Else
                        ' The default case paints the group's own colour and its Number.
                        Using gpBrush As New SolidBrush(gpColor)
                            .FillRectangle(gpBrush, rct)
                            .DrawRectangle(Pens.Black, rct)
                        End Using
                        Dim fontBackColor As Color = If(ZALLALORConstants.IsDark(gpColor), SystemColors.HighlightText, SystemColors.ControlText)
                        Dim strSize As SizeF = .MeasureString(gp.Number.ToString, Me._groupListView.Font)
                        Using foreBrush As New SolidBrush(fontBackColor)
                            .DrawString(gp.Number.ToString, Me._groupListView.Font, foreBrush, e.Bounds.Left + (e.Bounds.Width - strSize.Width) \ 2, e.Bounds.Top + (e.Bounds.Height - strSize.Height) \ 2)
                        End Using
                    End If

                End With
            Else
                ' Covers the placeholder row, which has no Group in its Tag.
                e.DrawDefault = True
            End If
        Else
            e.DrawDefault = True
        End If
    End Sub

    ''' <summary>
    ''' Only a user close is turned into a hide, keeping the instance for reuse; closes for other
    ''' reasons, such as the application or owner closing, proceed normally.
    ''' </summary>
    Private Sub GroupDiagramForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            RaiseEvent FormHide()
        End If

    End Sub

    ''' <summary>
    ''' Sender is a tool strip button or menu item whose Tag holds its command; after the command
    ''' runs, every item is re-evaluated because the command may change what others should show.
    ''' </summary>
    Private Sub toolButtonAndMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
        Dim command As Command = CType(item.Tag, Command)
        '他のタグも対応する場合は以下を修正
        If command IsNot Nothing Then
            command.Click()
            RefreshToolStrip()
        End If
    End Sub

    ''' <summary>
    ''' Passes the chosen list entry to the combo box's command, then re-evaluates all items.
    ''' </summary>
    Private Sub toolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim comboBox As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
        Dim command As Command = TryCast(comboBox.Tag, Command)
        If command IsNot Nothing Then
            command.SelectedItem(comboBox.SelectedItem)
            RefreshToolStrip()
        End If
    End Sub

    ''' <summary>
    ''' Only Enter commits the typed text to the command; other keys are left to the combo box.
    ''' </summary>
    Private Sub toolComboBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim comboBox As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
            Dim command As Command = TryCast(comboBox.Tag, Command)
            If command IsNot Nothing Then
                command.EnterKeyDown(comboBox.Text)
                RefreshToolStrip()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public so other parts can ask for the items to be re-evaluated after state changes made
    ''' outside this form.
    ''' </summary>
    Public Sub RefreshToolStrip()
        Command.RefreshToolStripItems(_toolStripItems)
    End Sub
    Private Sub _groupListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groupListView.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The starting placement comes from configuration; docking at load time first stores the
    ''' floating bounds, since the form is still top-level.
    ''' </summary>
    Private Sub GroupDiagramForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If _root.AppConfig.FloatGroupDiagramForm Then
            Release()
        Else
            Docking()
        End If
    End Sub

    ''' <summary>
    ''' Opens the sort dialog for the active unit document, and on OK renumbers the groups,
    ''' refreshes the page and the group list, and reselects the group that was selected before.
    ''' </summary>
    Private Sub _sortGroupToolStripButton_Click(sender As Object, e As EventArgs) Handles _sortGroupToolStripButton.Click

        '変更中の内容がある場合は確認する
        If CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).IsEdited Then
            If MessageBox.Show("編集中の内容はキャンセルされますがよろしいですか?", _
                                Application.ProductName, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        Dim sortDlg As New GroupSortDialog(Me._root)
        Dim selectedGp As Object = Nothing
        ' Read before the dialog because the later refresh rebuilds the rows and their selection.
        If _groupListView.SelectedItems.Count > 0 Then selectedGp = _groupListView.SelectedItems(0).Tag

        sortDlg.ActiveDocument = CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ActiveUnitDocument


        If sortDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' 並べ替えた順でグループ番号を整理し直す（重量床・軽量床の一覧と色が使う）
            CType(sortDlg.ActiveDocument, GroupDocumentBase).Grouping()

            If TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitWorkPageFormBase Then
                ' The renewal page needs a full page refresh; other unit pages only rebuild their
                ' group combo box.
                If TypeOf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is UnitRenewal Then
                    CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitRenewal).RefreshPage()
                Else
                    CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).RefreshGroupComboBox()
                End If
            ElseIf _root.ActiveDocument.ActiveWorkPage.WorkPageForm Is My.Forms.m_UnitWorkPageSoundFormBase Then
                CType(_root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageSoundFormBase).RefreshGroupComboBox()
            End If

            ' The active container is assumed to be a DwellingUnitContainer; its RefreshGroupList
            ' and SetActiveGroup update the shown group list.
            Dim gpContainer As DwellingUnitContainer = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.ActiveItem.ContainerForm, DwellingUnitContainer)
            gpContainer.RefreshGroupList()
            ' The TypeOf test also rejects the placeholder row, whose Tag is Nothing.
            If selectedGp IsNot Nothing AndAlso TypeOf (selectedGp) Is Group Then
                Dim selectedGroup As Group = CType(selectedGp, Group)
                gpContainer.SetActiveGroup(selectedGroup)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the new grid range to a diagram item, finds the first room in the whole room list that
    ''' owns it, then the first group of the active unit document containing that room, and passes
    ''' that group to the active container.
    ''' </summary>
    Private Sub _diagramDrawingEditer_SelectedItemsChanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)

        If _root.ActiveDocument.ActiveWorkPage Is Nothing Then Exit Sub

        Try
            ' The active item is set even when no room or group is found, so the diagram highlight
            ' follows the click regardless.
            Me._diagramDrawingEditer.ActiveItem = Me._diagramDrawingEditer.GetItem(e.NewRange)
            Dim dwRoom As DiagramRoom = Nothing
            For Each room As DiagramRoom In Me._root.ActiveDocument.DiagramRoot.Rooms
                If room.DrawingItems.Contains(Me._diagramDrawingEditer.ActiveItem) Then
                    dwRoom = room
                    Exit For
                End If
            Next
            If dwRoom IsNot Nothing Then
                ' Assumes the active work page form is a UnitWorkPageFormBase; any exception on
                ' this path is swallowed by the Catch below.
                Dim workPage As UnitWorkPageFormBase = CType(Me._root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)

                ' A room belonging to several groups resolves to the first one in document order.
                For Each gp As Group In workPage.ActiveUnitDocument.Groups
                    If gp.UnitList.Contains(dwRoom) Then

                        Dim gpContainer As DwellingUnitContainer = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.ActiveItem.ContainerForm, DwellingUnitContainer)

                        gpContainer.SetActiveGroup(gp)

                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            'ダイアグラム上で選択されていないコマに対してイベントが発生することがあるのでNG
        End Try


    End Sub


End Class
End Namespace
