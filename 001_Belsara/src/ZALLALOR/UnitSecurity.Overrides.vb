' Drives a work page that records security checks for a dwelling unit of one to four floors,
' moving them between check boxes and a DocumentUnitSecurity document. SetData reads the document
' into the boxes and StorePage writes them back. Both walk the same grid of floor, block (a, b(i),
' b(ii), c) and choice index, with GetDataKey mapping each cell to a key. RefreshLayerCheckBox and
' RefreshFloorCount rebuild the floor tabs from the maisonette and layer boxes. When rooms are
' picked, OnInitializeRoomSelection greys out unfit rooms and the OK handler rejects rooms whose
' floor count or entrance floors differ from the page.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class UnitSecurity
    Inherits UnitWorkPageFormBase

    'オフセット用コントロールグループ一覧
    '入口数選択用コントロールグループ
    Private WithEvents _entranceCheckGroupManager1 As CheckGroupManager

    ''' <summary>
    ''' Loads the active document into the page's check boxes. Box names are built from the floor,
    ''' block and choice numbers. For example, floor 2, block 2, choice 0 maps to "_bi2_CheckBox1",
    ''' and its sub-box "_bi2_CheckBox1b" is stored under choice index 3.
    ''' </summary>
    Protected Sub SetData()
        SuspendLayout()

        If (ActiveGroup IsNot Nothing AndAlso Me.ActiveUnitDocument IsNot Nothing) Then
            RefreshLayerCheckBox()
            Dim Document As DocumentUnitSecurity = Me.ActiveUnitDocument
            'オフセット区分
            Dim floorCount As Integer = Document.GetIntValue(DocumentUnitSecurityKeys.オフセット_区分)
            If floorCount > 1 Then
                _maisonetteCheckBox.Checked = True
                _checkGroupManager.FindTag(floorCount.ToString, True).Checked = True
            End If
            ' If _pageInitializing is still set here, this returns at once. The tabs are then
            ' built by the call after the flag is cleared below.
            RefreshFloorCount()
            Dim floor As Integer
            Dim key As DocumentUnitSecurityKeys
            Dim entranceEnable As Boolean
            Dim sn As Integer
            Dim com As Integer
            For floor = 1 To floorCount
                ' The entrance flag of a floor lives at floor*100 and the other-entrance flag at
                ' floor*100+1. For example, floor 3 uses keys 300 and 301.
                key = CType(floor * 100, DocumentUnitSecurityKeys)
                entranceEnable = Document.GetBoolValue(key)
                If entranceEnable Then
                    GetCheckBoxByName("_entranceCheckBox" & floor.ToString).Checked = entranceEnable
                End If
                If Document.GetBoolValue(CType(key + 1, DocumentUnitSecurityKeys)) Then
                    GetCheckBoxByName("_entranceOtherCheckBox" & floor.ToString).Checked = True
                End If
                For sn = 1 To 4
                    ' Block b(ii) is hidden when the floor holds the building entrance, so its
                    ' values are neither read nor written in that case.
                    If entranceEnable And sn = 3 Then
                        Continue For
                    End If
                    Dim blockName As String = floor.ToString
                    Select Case sn
                        Case 1
                            blockName = "_a" & blockName
                        Case 2
                            blockName = "_bi" & blockName
                        Case 3
                            blockName = "_bii" & blockName
                        Case 4
                            blockName = "_c" & blockName
                    End Select
                    ' Choices 0 to 2 map to boxes _CheckBox1 to _CheckBox3. Choice 0 also owns the
                    ' "b" sub-box.
                    For com = 0 To 2
                        If Document.GetBoolValue(Document.GetDataKey(floor, sn, com)) Then
                            GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString).Checked = True
                        End If
                        If com = 0 Then
                            If Document.GetBoolValue(Document.GetDataKey(floor, sn, 3)) Then
                                GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString & "b").Checked = True
                            End If
                            ' The sub-box can only be used while its parent choice box is checked.
                            ' This mirrors UnchInvasion_CheckBox_CheckedChanged.
                            GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString & "b").Enabled = GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString).Checked
                        End If
                    Next
                Next
            Next
            LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
            Document = Nothing
        End If
        ' Clearing the flag first lets RefreshFloorCount and the handler below rebuild the tabs
        ' from the boxes just set.
        _pageInitializing = False
        RefreshFloorCount()
        _maisonetteCheckBox_CheckedChanged(_maisonetteCheckBox, New System.EventArgs)

        ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Fills the page and then moves focus to the first visible input. Focus goes to the maisonette
    ''' box when the project has maisonette units, otherwise to floor 1's entrance box.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        Me.RefreshLayerCheckBox()
        Me.SetData()
        ConnectDescription(Me._descriptionPanel)
        If _maisonetteCheckBox.Visible Then
            Me._maisonetteCheckBox.Focus()
        Else
            Me._entranceCheckBox1.Focus()
        End If
        ' Both panels are scrolled back to the top so a reopened page starts at its first row.
        _workAreaPanel.VerticalScroll.Value = 0
        _baseWorkAreaPanel.VerticalScroll.Value = 0
        _workAreaPanel.Refresh()
    End Sub

    ''' <summary>
    ''' The description panel is detached and its text is saved into the active document before the
    ''' page goes away.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ReleaseDescription(Me._descriptionPanel)
        SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' Writes the page back into the document. The group's dictionary is cleared first and only
    ''' checked boxes are written, as "True", so an unchecked box leaves no entry. The offset value
    ''' stores the current tab count. The loops skip block 3 under the same entrance rule as
    ''' SetData, so both sides agree on which keys exist.
    ''' </summary>
    Public Overrides Sub StorePage()
        If CancelStorePage Then Exit Sub
        MyBase.StorePage()
        If (Me.ActiveUnitDocument Is Nothing OrElse Me.ActiveUnitDocument.DestGroup Is Nothing) Then Exit Sub
        Dim Document As DocumentUnitSecurity = Me.ActiveUnitDocument
        Document.DestGroup.DataDictionary.Clear()
        Dim key As DocumentUnitSecurityKeys
        Dim avkey As DocumentUnitSecurityKeys
        Dim entranceEnable As Boolean
        Document.SetValue(DocumentUnitSecurityKeys.オフセット_区分, _floorTabControl.TabPages.Count.ToString)
        For floor As Integer = 1 To _floorTabControl.TabPages.Count
            entranceEnable = GetCheckBoxByName("_entranceCheckBox" & floor.ToString).Checked
            If entranceEnable Then
                ' The entrance flags use block 0: choice 0 is the entrance box and choice 1 is the
                ' other-entrance box.
                key = Document.GetDataKey(floor, 0, 0)
                Document.SetValue(key, "True")
            End If
            If GetCheckBoxByName("_entranceOtherCheckBox" & floor.ToString).Checked Then
                avkey = Document.GetDataKey(floor, 0, 1)
                Document.SetValue(avkey, "True")
            End If
            For sn As Integer = 1 To 4
                If entranceEnable And sn = 3 Then
                    Continue For
                End If
                Dim blockName As String = floor.ToString
                Select Case sn
                    Case 1
                        blockName = "_a" & blockName
                    Case 2
                        blockName = "_bi" & blockName
                    Case 3
                        blockName = "_bii" & blockName
                    Case 4
                        blockName = "_c" & blockName
                End Select
                For com As Integer = 0 To 2
                    If GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString).Checked Then
                        Document.SetValue(Document.GetDataKey(floor, sn, com), "True")
                    End If
                    If com = 0 Then
                        If GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString & "b").Checked Then
                            Document.SetValue(Document.GetDataKey(floor, sn, 3), "True")
                        End If
                    End If
                Next
            Next
        Next
        SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
        Document = Nothing
    End Sub

    ''' <summary>
    ''' Builds the default summary text. It may start with the maisonette label, adds the
    ''' entrance-floor label once if any floor has its entrance box checked, then appends one entry
    ''' per block of floor 1 only. For example, with floor 1's entrance box, _a1_CheckBox1,
    ''' _a1_CheckBox1b and _bi1_CheckBox3 checked, the result joins "建物出入口階", "a有効", "a雨戸等" and
    ''' "b開口なし" with _summarySeparator.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        Dim result As String = ""
        If _maisonetteCheckBox.Checked Then
            result = "メゾネット"
        End If
        For floor As Integer = 1 To _floorTabControl.TabPages.Count
            If GetCheckBoxByName("_entranceCheckBox" & floor.ToString).Checked Then
                result &= If(result.Length > 0, _summarySeparator, "") & "建物出入口階"
                Exit For
            End If
        Next
        ' Holds one text per block, indexed sn - 1, for blocks a, b(i), b(ii) and c.
        Dim sns(3) As String
        For floor As Integer = 1 To 1
            Dim entranceEnable As Boolean = GetCheckBoxByName("_entranceCheckBox" & floor.ToString).Checked
            For sn As Integer = 1 To 4
                Dim item As String = ""
                Dim subitem As String = ""
                If entranceEnable And sn = 3 Then
                    Continue For
                End If
                Dim blockName As String = floor.ToString
                Select Case sn
                    Case 1
                        blockName = "_a" & blockName
                    Case 2
                        blockName = "_bi" & blockName
                    Case 3
                        blockName = "_bii" & blockName
                    Case 4
                        blockName = "_c" & blockName
                End Select
                ' Only the first checked choice of a block is used. A later checked choice in the
                ' same block is ignored.
                For com As Integer = 0 To 2
                    If GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString).Checked Then
                        Select Case com
                            Case 0
                                item = "有効"
                                If GetCheckBoxByName(blockName & "_CheckBox" & (com + 1).ToString & "b").Checked Then
                                    subitem = "雨戸等"
                                End If
                            Case 1
                                item = "その他"
                            Case 2
                                item = "開口なし"
                        End Select
                        Exit For
                    End If
                Next
                If item.Length > 0 Then
                    Select Case sn
                        Case 1
                            sns(sn - 1) = "a" & item
                            If subitem.Length > 0 Then
                                sns(sn - 1) &= _summarySeparator & "a" & subitem
                            End If
                        Case 2
                            ' When the entrance is on, b(ii) is hidden, so block b is labelled
                            ' plain "b" instead of "b(i)".
                            If entranceEnable Then
                                sns(sn - 1) = "b" & item
                            Else
                                sns(sn - 1) = "b(i)" & item
                            End If
                        Case 3
                            sns(sn - 1) = "b(ii)" & item
                        Case 4
                            sns(sn - 1) = "c" & item
                    End Select
                    If result.Length > 0 Then
                        result &= _summarySeparator
                    End If
                    result &= sns(sn - 1)
                End If
            Next
        Next
        Return result
    End Function


    ''' <summary>
    ''' Checks the rooms chosen in the dialog before registering, and sets e.Cancel to stop when
    ''' they don't fit. Three checks run in turn: nothing selected, a room whose floor count differs
    ''' from the tab count (its unit numbers are listed with commas), and a room whose
    ''' entrance-floor state disagrees with the entrance boxes.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)
        Dim floorCount As Integer = _floorTabControl.TabPages.Count
        Dim rooms As DiagramRoom() = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
        Dim errstring As String = ""
        If rooms.Count = 0 Then
            MessageBox.Show("住戸が選択されていません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Exit Sub
        End If
        For Each item As DiagramRoom In rooms
            If item.Floors.Count <> floorCount Then
                If errstring.Length > 0 Then
                    errstring &= ","
                End If
                errstring &= item.UnitNumber
            End If
        Next
        If errstring.Length > 0 Then
            MessageBox.Show("選択範囲に層数が一致しない住戸が含まれているため登録できません。" & vbCrLf & vbCrLf & errstring, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Exit Sub
        End If

        Try
            Dim nextcheck As Boolean = False
            ' positions and checkboxs are filled in parallel, top floor first. Floors(i) is
            ' compared with positions(i) and checkboxs(i). For 3 floors, Floors(0) pairs with 上階玄関
            ' and _entranceCheckBox3, and Floors(2) pairs with 下階玄関 and _entranceCheckBox1.
            Dim positions As New List(Of DiagramRoom.MaisonetteUnitDoorPositions)
            Dim checkboxs As New List(Of CheckBox)
            For Each room As DiagramRoom In rooms
                Dim i As Integer
                positions.Clear()
                checkboxs.Clear()
                Select Case floorCount
                    Case 1
                        If room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Then
                            ' VB reads this as (state = Unchecked) = Checked, so nextcheck is True
                            ' when both sides are true or both are false. For a gateway floor
                            ' whose state is Checked, the left side is False. The result is then
                            ' True only when the box is unchecked, and True means a mismatch.
                            nextcheck = room.Floors(0).GatewayFloorCheckState = CheckState.Unchecked = Me._entranceCheckBox1.Checked
                        Else
                            nextcheck = room.Floors(0).GatewayFloorCheckState = CheckState.Checked = Not Me._entranceCheckBox1.Checked
                        End If
                    Case 2
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        checkboxs.Add(Me._entranceCheckBox2)
                        checkboxs.Add(Me._entranceCheckBox1)
                    Case 3
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        checkboxs.Add(Me._entranceCheckBox3)
                        checkboxs.Add(Me._entranceCheckBox2)
                        checkboxs.Add(Me._entranceCheckBox1)
                    Case 4
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
                        positions.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        checkboxs.Add(Me._entranceCheckBox4)
                        checkboxs.Add(Me._entranceCheckBox3)
                        checkboxs.Add(Me._entranceCheckBox2)
                        checkboxs.Add(Me._entranceCheckBox1)
                End Select
                ' For a single floor, positions stays empty and only the result above counts. For
                ' 2 to 4 floors, each floor is compared in turn and the loop stops at the first
                ' mismatch.
                If room.IsMaisonetteUnit Then
                    For i = 0 To positions.Count - 1
                        If room.IsGatewayFloorList(positions(i)) Then
                            nextcheck = room.Floors(i).GatewayFloorCheckState = CheckState.Unchecked = checkboxs(i).Checked
                        Else
                            nextcheck = room.Floors(i).GatewayFloorCheckState = CheckState.Checked = Not checkboxs(i).Checked
                        End If
                        If nextcheck Then
                            Exit For
                        End If
                    Next
                End If
                ' nextcheck is not reset between rooms. This does no harm, because a True value
                ' ends the handler here.
                If nextcheck Then
                    MessageBox.Show("選択された住戸の建物出入口階の設定が、設計内容と一致していません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.Cancel = True
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("出入口階の判定中にエラーが発生しました。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Greys out rooms that can't take this page's settings. A new style is given all of such a
    ''' room's drawing items, and those items are taken out of every other style so only the grey
    ''' fill applies. When there are several tabs, units whose floor count differs are greyed. For a
    ''' single floor, rooms whose lower-door entry disagrees with the floor 1 entrance box are
    ''' greyed.
    ''' </summary>
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
        MyBase.OnInitializeRoomSelection(e)

        Dim style As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
        e.DDE.DrawingStyles.Add(style)

        Dim item As DiagramDrawingItem
        Dim orig As DiagramDrawingStyle
        If _floorTabControl.TabPages.Count > 1 Then
            Dim floorCount As Integer = _floorTabControl.TabPages.Count
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                If room.RoomType = DiagramRoom.RoomTypes.住戸 And Not (room.Floors.Count = floorCount) Then
                    For Each item In room.DrawingItems
                        '住戸の全図形を灰色で塗りつぶす
                        style.DrawingItems.Add(item)
                        '順序を変更するため現在追加した図形を既存の書式から削除する
                        For Each orig In e.DDE.DrawingStyles
                            If orig IsNot style AndAlso orig.DrawingItems.Contains(item) Then
                                orig.DrawingItems.Remove(item)
                            End If
                        Next
                    Next
                End If
            Next
        ElseIf Me._entranceCheckBox1.Checked Then
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                ' Rooms without a 下階玄関 entry are left as they are in both single-floor branches.
                If room.IsGatewayFloorList IsNot Nothing AndAlso room.IsGatewayFloorList.ContainsKey(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Then
                    If Not room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Then
                        For Each item In room.DrawingItems
                            '住戸の全図形を灰色で塗りつぶす
                            style.DrawingItems.Add(item)
                            '順序を変更するため現在追加した図形を既存の書式から削除する
                            For Each orig In e.DDE.DrawingStyles
                                If orig IsNot style AndAlso orig.DrawingItems.Contains(item) Then
                                    orig.DrawingItems.Remove(item)
                                End If
                            Next
                        Next
                    End If
                End If
            Next
        Else
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                If room.IsGatewayFloorList IsNot Nothing AndAlso room.IsGatewayFloorList.ContainsKey(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Then
                    If room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Then
                        For Each item In room.DrawingItems
                            '住戸の全図形を灰色で塗りつぶす
                            style.DrawingItems.Add(item)
                            '順序を変更するため現在追加した図形を既存の書式から削除する
                            For Each orig In e.DDE.DrawingStyles
                                If orig IsNot style AndAlso orig.DrawingItems.Contains(item) Then
                                    orig.DrawingItems.Remove(item)
                                End If
                            Next
                        Next
                    End If
                End If
            Next
        End If
        e.DDE.Draw()
    End Sub

    ''' <summary>
    ''' Gives the base page a new group belonging to a fresh DocumentUnitSecurity built on the
    ''' current document.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Group
        Dim du As New DocumentUnitSecurity(_document)
        Return du.Groups.Add
    End Function

    Private Sub _floorUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshFloorCount()
    End Sub

    ''' <summary>
    ''' Collects the distinct floor counts of maisonette units, stopping after three. It shows the
    ''' maisonette box only when there is at least one such count. It then lays out the layer boxes
    ''' for the present counts left to right after that box. For example, with counts 2 and 4 only,
    ''' the layer 4 box takes the slot right after layer 2. The tab control and the description
    ''' panel are then stacked below.
    ''' </summary>
    Private Sub RefreshLayerCheckBox()
        Dim layer As New List(Of Integer)
        For Each item As DiagramRoom In _document.DiagramRoot.Rooms
            If item.RoomType = DiagramRoom.RoomTypes.住戸 AndAlso item.IsMaisonetteUnit Then
                If Not layer.Contains(item.Floors.Count) Then
                    layer.Add(item.Floors.Count)
                End If
                If layer.Count = 3 Then Exit For
            End If
        Next
        _maisonetteCheckBox.Visible = layer.Count > 0
        Dim cbpos As Point = New Point(_maisonetteCheckBox.Right + _maisonetteCheckBox.Margin.Right + _layer2CheckBox.Margin.Left, _maisonetteCheckBox.Top)
        If layer.Contains(2) Then
            _layer2CheckBox.Location = cbpos
            _layer2CheckBox.Visible = True
            cbpos.Offset(_layer2CheckBox.Width + _layer2CheckBox.Margin.Left + _layer2CheckBox.Margin.Right, 0)
        Else
            _layer2CheckBox.Visible = False
        End If
        If layer.Contains(3) Then
            _layer3CheckBox.Location = cbpos
            _layer3CheckBox.Visible = True
            cbpos.Offset(_layer2CheckBox.Width + _layer2CheckBox.Margin.Left + _layer2CheckBox.Margin.Right, 0)
        Else
            _layer3CheckBox.Visible = False
        End If
        If layer.Contains(4) Then
            _layer4CheckBox.Location = cbpos
            _layer4CheckBox.Visible = True
        Else
            _layer4CheckBox.Visible = False
        End If

        If layer.Count > 0 Then
            ' With the maisonette row shown, the tabs start below it. Otherwise they move up to
            ' the top margin.
            _floorTabControl.Location = New Point(_floorTabControl.Left, _maisonetteCheckBox.Bottom + _maisonetteCheckBox.Margin.Bottom + _floorTabControl.Margin.Top)
        Else
            _floorTabControl.Location = New Point(_floorTabControl.Left, _floorTabControl.Margin.Top)
        End If
        Me._descriptionPanel.Location = New Point(0, _floorTabControl.Bottom + _floorTabControl.Margin.Bottom + Me._descriptionPanel.Margin.Top)
    End Sub

    ''' <summary>
    ''' Rebuilds one tab per floor: one tab captioned "フラット" when the maisonette box is off, else as
    ''' many as the checked layer's Tag, captioned "1層", "2層" and so on. It does nothing while the
    ''' page or form is initializing, or when the maisonette box is on with no layer checked.
    ''' </summary>
    Private Sub RefreshFloorCount()

        If _pageInitializing Then Exit Sub

        Dim count As Integer = 0
        If Not _maisonetteCheckBox.Checked Then
            count = 1
        ElseIf _checkGroupManager.CheckedItem IsNot Nothing Then
            count = CInt(_checkGroupManager.CheckedItem.Tag)
        Else
            count = 0
        End If
        If _formInitializing Or count < 1 Then Exit Sub

        ' The floor panels are moved back onto the form and hidden before the tab pages are
        ' cleared, so they stay alive and can be placed on the new pages.
        For Each panel As Panel In _floorPages
            panel.Visible = False
            panel.Dock = DockStyle.None
            panel.Parent = Me
        Next
        _floorTabControl.TabPages.Clear()
        Dim floorText As String
        For floor As Integer = 1 To count
            floorText = ""
            If count = 1 Then
                floorText = "フラット"
            Else
                floorText = floor.ToString & "層"
            End If
            _floorTabControl.TabPages.Add(floorText)
            Dim tp As TabPage = _floorTabControl.TabPages(_floorTabControl.TabCount - 1)
            ' _floorPages is zero-based, so floor 1 uses panel 0.
            _floorPages(floor - 1).Parent = tp
            _floorPages(floor - 1).Dock = DockStyle.Fill
            _floorPages(floor - 1).BackColor = Color.Transparent
            _floorPages(floor - 1).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' The layer boxes are only usable while the maisonette box is on. Turning it on with no layer
    ''' chosen selects the 2-layer box as the default.
    ''' </summary>
    Private Sub _maisonetteCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _maisonetteCheckBox.CheckedChanged
        Dim checked As Boolean = _maisonetteCheckBox.Checked
        _layer2CheckBox.Enabled = checked
        _layer3CheckBox.Enabled = checked
        _layer4CheckBox.Enabled = checked
        If checked AndAlso _checkGroupManager.CheckedItem Is Nothing Then
            _layer2CheckBox.Checked = True
        End If
        Me.RefreshFloorCount()
    End Sub

    ''' <summary>
    ''' Unchecking the current layer turns the maisonette box off, so the page falls back to a
    ''' single floor.
    ''' </summary>
    Private Sub _checkGroupManager_CheckedChanged(ByVal sender As System.Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _checkGroupManager.CheckedChanged
        If Not e.Item.Checked Then
            _maisonetteCheckBox.Checked = False
        End If
        Me.RefreshFloorCount()
    End Sub

    ''' <summary>
    ''' Each entrance group manager belongs to one floor, numbered 1 to 4, and the handler
    ''' rearranges that floor's b and c blocks. With the entrance on, the b(ii) box is hidden, b is
    ''' relabelled, and c moves into b(ii)'s place. With it off, b(ii) reappears and c is placed
    ''' below it. This matches the sn = 3 skip in SetData and StorePage.
    ''' </summary>
    Private Sub OnEntranceGroupCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _entranceCheckGroupManager1.CheckedChanged, _entranceCheckGroupManager2.CheckedChanged, _entranceCheckGroupManager3.CheckedChanged, _entranceCheckGroupManager4.CheckedChanged
        If _pageInitializing Then Exit Sub

        Dim blocknum As Integer = 0
        If sender Is _entranceCheckGroupManager1 Then
            blocknum = 1
        ElseIf sender Is _entranceCheckGroupManager2 Then
            blocknum = 2
        ElseIf sender Is _entranceCheckGroupManager3 Then
            blocknum = 3
        ElseIf sender Is _entranceCheckGroupManager4 Then
            blocknum = 4
        End If
        Dim b As GroupBox = GetGroupBoxByName("_bi" & blocknum.ToString & "_GroupBox")
        Dim c As GroupBox = GetGroupBoxByName("_bii" & blocknum.ToString & "_GroupBox")
        Dim d As GroupBox = GetGroupBoxByName("_c" & blocknum.ToString & "_GroupBox")
        Dim entranceEnable As Boolean = False
        If sender Is _entranceCheckGroupManager1 Then
            entranceEnable = _entranceCheckBox1.Checked
        ElseIf sender Is _entranceCheckGroupManager2 Then
            entranceEnable = _entranceCheckBox2.Checked
        ElseIf sender Is _entranceCheckGroupManager3 Then
            entranceEnable = _entranceCheckBox3.Checked
        ElseIf sender Is _entranceCheckGroupManager4 Then
            entranceEnable = _entranceCheckBox4.Checked
        End If
        c.Visible = Not entranceEnable
        If entranceEnable Then
            b.Text = "区分ｂ："
            d.Location = c.Location
        Else
            b.Text = "区分ｂ(i)："
            d.Location = New Point(d.Left, c.Bottom + c.Margin.Bottom + d.Margin.Top)
        End If
    End Sub

    ''' <summary>
    ''' Pairs a choice box with the box whose name adds "b". Unchecking the parent disables the
    ''' sub-box and clears it, so StorePage never writes a sub-value without its parent.
    ''' </summary>
    Private Sub UnchInvasion_CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ok As CheckBox = Nothing
        ok = GetCheckBoxByName(CType(sender, CheckBox).Name & "b")
        If ok IsNot Nothing Then
            If CType(sender, CheckBox).Checked Then
                ok.Enabled = True
            Else
                ok.Enabled = False
                ok.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every floor tab must have either the entrance box or the other-entrance box checked. The
    ''' missing floors are listed in the message only when there are several tabs, for example
    ''' "(1、3層目)". Returns False when any floor is missing one.
    ''' </summary>
    Private Function CheckEntranceSelect() As Boolean
        Dim flat As New List(Of String)
        For floor As Integer = 1 To _floorTabControl.TabCount
            If Not (GetCheckBoxByName("_entranceCheckBox" & floor.ToString).Checked OrElse GetCheckBoxByName("_entranceOtherCheckBox" & floor.ToString).Checked) Then
                flat.Add(floor.ToString)
            End If
        Next
        If flat.Count > 0 Then
            Dim msg = "' 建物出入口の存する階の住戸 ' " & vbCrLf & "' 建物出入口の存する階以外の階の住戸 ' は、" & vbCrLf & "いずれかを必ずチェックしてください。"
            If _floorTabControl.TabCount > 1 Then
                Dim layerList As String = vbCrLf & "(" & String.Join("、", flat.ToArray) & "層目)"
                msg &= layerList
            End If
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Registration goes ahead only after the entrance check passes. Otherwise the message has been
    ''' shown and nothing is registered.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If CheckEntranceSelect() Then
            MyBase.RegistButtonClickEvent(sender, e)
        End If
    End Sub
End Class
End Namespace
