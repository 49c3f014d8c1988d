' Provides the work page for entering and editing the lightweight-floor impact sound design
' content of dwelling units, bound to the active document's UnitSoundLightFloor unit document. The
' user picks a design type and one of two standards, then fills four tabbed sub-pages (upper and
' lower floor, maximum and minimum), whose class depends on the standard chosen. RefreshTabPages
' rebuilds those sub-pages whenever the type, the standard or a not-applicable check changes. Data
' flows from the document into the controls through RefreshPage and SetData, and back through
' StorePage, which writes into the document's DestGroup and then regroups it.
' RegistButtonClickEvent runs registration through a GroupConfirmDialog: it creates a new group in
' input mode or overwrites the active group in change mode, and moves the chosen rooms out of
' every other group.
Namespace ZALLALOR
Public Class UnitSoundLightFloor

    ''' <summary>
    ''' Only builds the designer controls; unlike the other constructor, it binds no unit document,
    ''' display key or sub-pages.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Binds the page to the active document's lightweight-floor unit document and prepares its
    ''' controls. The order matters: the base constructor supplies _root, InitializeComponent
    ''' creates the controls, and only then can tags, the check group and the type list be set up.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, Optional ByVal titleText As String = "")

        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ' 操作対象の住戸ドキュメントを設定
        Me._activeUnitDocument = Me._root.ActiveDocument.UnitSoundLightFloor

        ' The display key selects this page's entry in FixedDatas.DisplayItemTypes, whose Note
        ' text is passed to InitializeUnitForm below.
        Me._displayItemKey = WorkPageKeys.住戸_音_軽量床

        Me.InitializeUnitForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workareaPanel)

        Me._groupTitleLabel.Text = "設計内容："

        ' Nudges the group title label 3 pixels left after its text is replaced.
        Me._groupTitleLabel.Left -= 3

        Me._workareaPanel.Dock = DockStyle.Fill

        Me.InitializeControlDesignSettings(Me)

        ' Treats the two standard check boxes as one choice; RefreshTabPages reads CheckedItem to
        ' decide which sub-page class to build.
        Me._standardCheckGroupManager = New CheckGroupManager
        Me._standardCheckGroupManager.AddItem(Me._standardCheckBox1)
        Me._standardCheckGroupManager.AddItem(Me._standardCheckBox2)

        ' 記載図書グループのタグ設定
        Me._descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1

        ' LoadDescription and SaveDescription pair each control in the description panel with a
        ' document item through these Tag keys, so a control without a tag has no document slot.
        Me._descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.構造図
        Me._descriptionCheckBox4.Tag = Belsara.DocumentObjects.DescriptionItemKeys.計算書
        Me._descriptionTextBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他3


        ' Fills the design type combo box before any data is loaded, so SetData can select a
        ' stored type name only if it appears in this list.
        Me.RefreshTypeComboBox()

        root.SetHelpTopic(Me, HelpTopicIDs.軽量床)

    End Sub

    ''' <summary>
    ''' Owner-draws each entry of the group combo box. It draws a 50-pixel colour box with the
    ''' 1-based group index centred inside, then, in the drop-down list only, the group's
    ''' DataDictionary(1) text to the right. While the list is dropped down, the group Summary is
    ''' painted over the right half.
    ''' </summary>
    Protected Overrides Sub GroupComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        ' DrawItem can be raised with index -1 when there is no item to draw; there is nothing to
        ' paint then.
        If (e.Index < 0) Then
            Exit Sub
        End If

        Dim dGroup As Belsara.DocumentObjects.Group = CType(_groupComboBox.Items(e.Index), Belsara.DocumentObjects.Group)
        Dim colorWidth As Integer = 50


        ' グループ色枠の位置・サイズ
        Dim colorBoxRectangle As Rectangle = e.Bounds
        ' The colour box spans the first 49 pixels of the item and sits 1 pixel below its top, 3
        ' pixels shorter than the row, so its border stays inside the item bounds.
        colorBoxRectangle.Width = colorWidth - 1
        colorBoxRectangle.Height -= 3
        colorBoxRectangle.Y += 1

        e.DrawBackground()

        Dim groupColor As Color = SystemColors.Window
        Dim arrangedGroupNumber As Integer = dGroup.ArrangedGroupNumber

        ' Only arranged group numbers from 1 to the configured colour count get a colour; 0 or
        ' larger numbers keep the window background.
        If (arrangedGroupNumber > 0 And arrangedGroupNumber <= _document.Root.AppConfig.GroupColorInformations.Count) Then
            groupColor = _document.Root.AppConfig.GroupColorInformations(arrangedGroupNumber).DisplayColor
        End If

        Using gcBrush As SolidBrush = New SolidBrush(groupColor)
            e.Graphics.FillRectangle(gcBrush, colorBoxRectangle)
            e.Graphics.DrawRectangle(Pens.Black, colorBoxRectangle)

            ' グループ色位置寄せへの追加
            Dim groupNum As String = (dGroup.IndexOf + 1).ToString
            Dim groupNumLength As SizeF = e.Graphics.MeasureString(groupNum, _groupComboBox.Font)
            ' Centres the index in the colour box using integer division. For example, a text
            ' width of 14 gives Left + (50 - 14) \ 2 = Left + 18. The text is light on dark group
            ' colours and dark otherwise.
            e.Graphics.DrawString(groupNum, _groupComboBox.Font, If(ZALLALORConstants.IsDark(groupColor), SystemBrushes.HighlightText, SystemBrushes.ControlText), e.Bounds.Left + (colorWidth - CLng(groupNumLength.Width)) \ 2, e.Bounds.Top + (e.Bounds.Height - CLng(groupNumLength.Height)) \ 2 + 1)

            ' The edit portion of the combo box shows only the colour box and number; the summary
            ' text is drawn just for items in the list.
            If ((e.State And DrawItemState.ComboBoxEdit) <> DrawItemState.ComboBoxEdit) Then
                If dGroup.DataDictionary.ContainsKey(1) Then

                    ' グループの内容
                    Dim groupSummary As String = dGroup.DataDictionary(1)
                    e.Graphics.DrawString(groupSummary, Me._groupComboBox.Font, If((e.State And DrawItemState.Selected) > 0, SystemBrushes.HighlightText, SystemBrushes.ControlText), e.Bounds.X + colorWidth + 2, e.Bounds.Top + (e.Bounds.Height - CLng(groupNumLength.Height)) \ 2 + 1)

                    '*** ドロップダウン中にグループ名を表示させる場合に使用 ***
                    If CType(sender, ComboBox).DroppedDown Then

                        ' Starts the overlay halfway across the space after the colour column.
                        ' With X = 0 and Width = 250, textBoxX = 100 and the overlay is 150 pixels
                        ' wide, hiding the right part of the DataDictionary text drawn above.
                        Dim textBoxX As Integer = e.Bounds.X + (e.Bounds.Width - colorWidth) \ 2
                        Dim textBoxRectangle As New Rectangle(textBoxX, e.Bounds.Y, e.Bounds.Width - textBoxX, e.Bounds.Height)

                        ' グループの内容表示背景描画
                        e.Graphics.FillRectangle(If((e.State And DrawItemState.Selected) > 0, SystemBrushes.Highlight, SystemBrushes.Window), textBoxRectangle)

                        ' グループの内容
                        e.Graphics.DrawString(dGroup.Summary, Me._groupComboBox.Font, If((e.State And DrawItemState.Selected) > 0, SystemBrushes.HighlightText, SystemBrushes.ControlText), textBoxX, e.Bounds.Top + (e.Bounds.Height - CLng(groupNumLength.Height)) \ 2 + 1)
                    End If
                End If
            End If
        End Using 'SolidBrush            

    End Sub

    ''' <summary>
    ''' Shows the active group's number and colour in change mode and hides the result box in any
    ''' other mode. If change mode has no active group, the box is left as it was.
    ''' </summary>
    Private Sub RefreshResultGroupLabel()
        If Me.EditMode = EditModeKeys.設計内容の変更 Then

            If Me._activeUnitDocument.ActiveGroup Is Nothing = False Then

                Dim arrangedGroupNumber As Integer = Me._activeUnitDocument.ActiveGroup.ArrangedGroupNumber

                ' A group not yet arranged (number 0 or less) shows an empty white label instead
                ' of a colour from the table.
                If arrangedGroupNumber > 0 Then
                    Me._groupNumberLabel.Text = arrangedGroupNumber.ToString
                    Me._groupNumberLabel.BackColor = Me._root.AppConfig.GroupColorInformations(arrangedGroupNumber).DisplayColor
                Else
                    Me._groupNumberLabel.Text = ""
                    Me._groupNumberLabel.BackColor = Color.White
                End If

                ' Picks the text colour from the label's background so the number stays readable
                ' on dark group colours.
                Me._groupNumberLabel.ForeColor = If(ZALLALORConstants.IsDark(Me._groupNumberLabel.BackColor), SystemColors.HighlightText, SystemColors.ControlText)

                Me._groupingResultGroupBox.Visible = True


            End If
        Else
            Me._groupingResultGroupBox.Visible = False
        End If

    End Sub

    '***********************************************************************************************
    ' 内容　：タイプ選択コンボボックスを更新する
    '
    '引数　：なし
    '   
    '戻り値：なし　
    '
    '備考　：ー
    ' 
    '***********************************************************************************************
    Protected Sub RefreshTypeComboBox()

        ' Builds an empty name collection and lets DiagramCellPropertyDialog.LoadPlanTypeName fill
        ' the type combo box from the diagram's rooms.
        Dim names As New Belsara.CommonDataObjects.PlanTypeNameCollection(Me._root.CommonData)
        names.Clear()
        DiagramCellPropertyDialog.LoadPlanTypeName(Me._root.ActiveDocument.DiagramRoot.Rooms, Me._typeComboBox, Me._root.ActiveDocument.DiagramRoot.Rooms, names)

    End Sub


    ''' <summary>
    ''' Besides storing the mode, the setter lays out the page for that mode. Change mode shows the
    ''' grouping result box, locks the type combo box behind the allow-change check box and places
    ''' the block panel at 54. Input mode hides both and places it at 32. The tab pages are then
    ''' rebuilt for the current selections.
    ''' </summary>
    Public Overrides Property EditMode() As EditModeKeys
        Get
            Return MyBase.EditMode
        End Get
        Set(value As EditModeKeys)

            MyBase.EditMode = value

            If Me.EditMode = EditModeKeys.設計内容の変更 Then

                Me._blockMainPanel.Top = 54

                Me._groupingResultGroupBox.Location = New Point(13, 6)
                Me._groupingResultGroupBox.Visible = True

                Me._typeInputMessageLabel.Visible = False

                ' Chains positions from left to right: each control is placed at the previous
                ' control's Right plus the margins between them, so resizing one control moves
                ' those after it.
                Me._planTypeTitleLabel.Location = New Point(Me._groupingResultGroupBox.Right + 24 + Me._groupingResultGroupBox.Margin.Right + Me._planTypeTitleLabel.Margin.Left, 27)
                Me._planTypeTitleLabel.Text = "対象の設計タイプ："

                Me._typeComboBox.Enabled = False

                Me._allowChangePlanTypeCheckBox.Visible = True


                Me._typeComboBox.Location = New Point(Me._planTypeTitleLabel.Right + Me._planTypeTitleLabel.Margin.Right + Me._typeComboBox.Margin.Left, Me._planTypeTitleLabel.Top - 3)
                Me._allowChangePlanTypeCheckBox.Location = New Point(Me._typeComboBox.Right + Me._typeComboBox.Margin.Right + Me._allowChangePlanTypeCheckBox.Margin.Left, Me._planTypeTitleLabel.Top - 1)

            Else
                Me._blockMainPanel.Top = 32

                Me._groupingResultGroupBox.Visible = False

                Me._typeInputMessageLabel.Visible = True

                Me._planTypeTitleLabel.Location = New Point(13, 12)

                Me._planTypeTitleLabel.Text = "設計タイプ："
                Me._typeComboBox.Enabled = True

                Me._allowChangePlanTypeCheckBox.Visible = False

                Me._typeComboBox.Location = New Point(Me._planTypeTitleLabel.Right + Me._planTypeTitleLabel.Margin.Right + Me._typeComboBox.Margin.Left, Me._planTypeTitleLabel.Top - 3)

                Me._blockMainPanel.Height -= 18

            End If

            ' The block panel fills the work area below its Top. For example, a work area 500 high
            ' with Top 54 gives a height of 446, which in turn resizes the tab control through
            ' _blockMainPanel_Resize.
            Me._blockMainPanel.Height = Me._workareaPanel.Height - Me._blockMainPanel.Top

            Me.RefreshTabPages()

        End Set
    End Property

    ''' <summary>
    ''' Copies the DestGroup data into the controls. Setting the type, standard and not-applicable
    ''' controls raises their change handlers, which rebuild the sub-pages. Each sub-page then loads
    ''' its own values through LoadData.
    ''' </summary>
    Private Sub SetData()

        ' With no unit document or no destination group there is nothing to load, and the
        ' description panel is left untouched as well.
        If (Me.ActiveUnitDocument Is Nothing) OrElse (Me.ActiveUnitDocument.DestGroup Is Nothing) Then
            Exit Sub
        End If

        Dim document As Belsara.DocumentObjects.DocumentUnitSoundLightFloor = CType(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundLightFloor)

        ' A stored type name missing from the combo box list is ignored, leaving the current
        ' selection in place.
        If Me._typeComboBox.Items.Contains(document.GetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.設計タイプ名)) Then
            Me._typeComboBox.SelectedItem = document.GetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.設計タイプ名)
        End If


        Dim succeed As Boolean = True
        ' If both standard flags were stored, the first takes precedence. If neither is set, no
        ' floor data is loaded, which matches StorePage, where floor data is only written once a
        ' standard is checked.
        If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級) Then
            Me._standardCheckBox1.Checked = True
        ElseIf document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量) Then
            Me._standardCheckBox2.Checked = True
        Else
            succeed = False
        End If

        If succeed Then
            ' A floor marked not applicable loads no sub-page data, since StorePage saves no
            ' sub-page data for it.
            If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.上階_該当なし) Then
                Me._upperNotApplicableCheckBox.Checked = True
            Else
                If Me._upperMax IsNot Nothing Then
                    Me._upperMax.LoadData()
                End If

                If Me._upperMin IsNot Nothing Then
                    Me._upperMin.LoadData()
                End If
            End If

            If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.下階_該当なし) Then
                Me._lowerNotApplicableCheckBox.Checked = True
            Else
                If Me._lowerMax IsNot Nothing Then
                    Me._lowerMax.LoadData()
                End If

                If Me._lowerMin IsNot Nothing Then
                    Me._lowerMin.LoadData()
                End If
            End If
        End If

        Me.LoadDescription(Me._descriptionPanel, Me._activeUnitDocument)

    End Sub

    ''' <summary>
    ''' Returns the page to its blank state: base reset, both not-applicable checks cleared, each
    ''' existing sub-page reset, and the first tab selected. SaveControlValues runs last so it
    ''' records the values left after every reset step.
    ''' </summary>
    Public Overrides Sub ResetPage()

        MyBase.ResetPage()

        ' Clearing these checks raises OnNotApplicableCheckBox_CheckedChanged, which rebuilds the
        ' tab pages and moves the selected tab; the tab is set back to the first one below.
        Me._upperNotApplicableCheckBox.Checked = False
        Me._lowerNotApplicableCheckBox.Checked = False

        If Me._upperMax IsNot Nothing Then
            Me._upperMax.ResetPage()
        End If

        If Me._upperMin IsNot Nothing Then
            Me._upperMin.ResetPage()
        End If

        If Me._lowerMax IsNot Nothing Then
            Me._lowerMax.ResetPage()
        End If

        If Me._lowerMin IsNot Nothing Then
            Me._lowerMin.ResetPage()
        End If

        Me._tabControl.SelectedTab = Me._tabControl.TabPages(0)

        Me.RefreshResultGroupLabel()

        Me.SaveControlValues()

    End Sub

    ''' <summary>
    ''' Writes the controls into the DestGroup of the unit document, then regroups it. The group
    ''' data is cleared first and only "True" flags and the type name are written, so any key not
    ''' written here reads as unset when SetData runs.
    ''' </summary>
    Public Overrides Sub StorePage()

        MyBase.StorePage()

        'ページ変更を許可しなかった場合はここで処理を終了する
        If Me.CancelStorePage = True Then
            Exit Sub
        End If

        If (Me.ActiveUnitDocument Is Nothing) OrElse (Me.ActiveUnitDocument.DestGroup Is Nothing) Then
            Exit Sub
        End If

        Dim document As Belsara.DocumentObjects.DocumentUnitSoundLightFloor = CType(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundLightFloor)

        ' Clearing the whole dictionary means values from an earlier state, such as a previously
        ' chosen standard, cannot survive the save.
        document.DestGroup.DataDictionary.Clear()

        ' Without a selected design type nothing is written, but Grouping and the description save
        ' below still run.
        If Me._typeComboBox.SelectedItem Is Nothing = False Then

            document.SetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.設計タイプ名, Me._typeComboBox.SelectedItem.ToString)

            ' 基準チェック時は選択肢入力も必要
            Dim succeed As Boolean = True
            ' The standard check boxes form one choice, so at most one flag is written. Sub-page
            ' data is only saved once a standard is chosen.
            If Me._standardCheckBox1.Checked Then
                document.SetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級, "True")
            ElseIf Me._standardCheckBox2.Checked Then
                document.SetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量, "True")
            Else
                succeed = False
            End If

            If succeed Then
                If Me._upperNotApplicableCheckBox.Checked Then
                    document.SetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.上階_該当なし, "True")
                Else
                    If Me._upperMax IsNot Nothing Then
                        Me._upperMax.SaveData()
                    End If

                    If Me._upperMin IsNot Nothing Then
                        Me._upperMin.SaveData()
                    End If
                End If

                If Me._lowerNotApplicableCheckBox.Checked Then
                    document.SetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.下階_該当なし, "True")
                Else
                    If Me._lowerMax IsNot Nothing Then
                        Me._lowerMax.SaveData()
                    End If

                    If Me._lowerMin IsNot Nothing Then
                        Me._lowerMin.SaveData()
                    End If
                End If
            End If
        End If

        ' Regroups the document after its data changes; this runs on every save that passed the
        ' checks above, even when nothing was written.
        document.Grouping()

        Me.RefreshResultGroupLabel()

        Me.SaveDescription(Me._descriptionPanel, Me._activeUnitDocument)

    End Sub

    ''' <summary>
    ''' Reloads the page from the document. SetData fills the controls, the result label follows the
    ''' active group, and the description panel is linked to it. SaveControlValues runs last so it
    ''' records the loaded values.
    ''' </summary>
    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        Me.SetData()

        Me.RefreshResultGroupLabel()

        'チェックリスト		

        'チェックリストのグループがアクティブグループにリンクするよう設定してみる
        Me.ConnectDescription(Me._descriptionPanel)

        Me.SaveControlValues()

    End Sub

    ''' <summary>
    ''' Unlinks the description panel before closing, then saves its contents into the unit
    ''' document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()

        MyBase.WorkPageClosing()

        Me.ReleaseDescription(Me._descriptionPanel)

        Me.SaveDescription(Me._descriptionPanel, Me._activeUnitDocument)

    End Sub

    ''' <summary>
    ''' Creates a new lightweight-floor document over the current document and returns a freshly
    ''' added group from it, so the base class gets a group object that does not belong to the
    ''' active unit document's group list.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group

        Dim document As New Belsara.DocumentObjects.DocumentUnitSoundLightFloor(Me._document)
        Return document.Groups.Add

    End Function

    ''' <summary>
    ''' Checks the rooms chosen in the confirm dialog. Every valid unit must have the currently
    ''' selected design type, or registration is refused with a message listing the mismatched type
    ''' names.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        Dim selectedPlanTypeName As String = ""

        If Me._typeComboBox.SelectedItem Is Nothing = False Then
            selectedPlanTypeName = Me._typeComboBox.SelectedItem.ToString
        End If

        ' Only rooms that ToValidUnits returns from the dialog's selection are checked; other
        ' selected items are ignored.
        Dim targetRooms As DiagramRoom() = Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)

        Dim invalidUnitTypeNames As New List(Of String)
        Dim invalidUnitNumbers As String = ""

        Dim typeName As String
        For Each room As DiagramRoom In targetRooms
            ' A room with an empty type name is listed under the "type not set" label. For
            ' example, with type A selected and rooms of types A, B, B and empty, the message
            ' lists "B,タイプ未設定", with each type name shown once.
            If room.PlanTypeName <> selectedPlanTypeName Then

                typeName = room.PlanTypeName

                If typeName.Length = 0 Then
                    typeName = "タイプ未設定"
                End If

                If invalidUnitTypeNames.Contains(typeName) = False Then
                    invalidUnitTypeNames.Add(typeName)
                End If

                If invalidUnitNumbers.Length > 0 Then
                    invalidUnitNumbers &= ","
                End If

                invalidUnitNumbers &= room.UnitNumber
            End If
        Next

        If invalidUnitTypeNames.Count > 0 Then

            Dim message As String = ""

            For Each t As String In invalidUnitTypeNames

                If message.Length > 0 Then
                    message &= ","
                End If

                message &= t
            Next

            MessageBox.Show("選択範囲に設計タイプ名が一致しない住戸が含まれているため登録できません。" & vbNewLine & vbNewLine & message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' Cancelling the event argument tells the dialog's caller that the OK click was
            ' rejected.
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Registers the page's content as a group. A design type is required first. Input mode then
    ''' creates a new group from the rooms picked in a GroupConfirmDialog; change mode overwrites
    ''' the active group. In both modes, the picked rooms are removed from every other group, so
    ''' each room belongs to one group.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me._typeComboBox.SelectedItem Is Nothing = True Then
            Me._typeComboBox.Focus()
            MessageBox.Show("設計タイプを選択してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 操作対象の住戸ドキュメントを取得
        If Me._activeUnitDocument Is Nothing Then
            Exit Sub
        End If

        'テキストボックスから抜けずに登録ボタンをクリックすると
        '入力された値が登録できないので登録前にフォーカスを移動する
        Me.HideCtrlValueClear(Me._tabControl.SelectedTab)

        Select Case Me.ContainerForm.EditMode
            Case EditModeKeys.設計内容の入力, EditModeKeys.設計内容の変更
                Dim preGroup As Belsara.DocumentObjects.Group = Me.SearchPreexistingGroup

                If (preGroup Is Nothing = False) AndAlso (preGroup Is Me._activeUnitDocument.ActiveGroup = False) Then
                    MessageBox.Show("グループ" & (preGroup.IndexOf + 1).ToString & "に同じ設計内容が登録されています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
        End Select

        Select Case Me.ContainerForm.EditMode

            Case EditModeKeys.設計内容の入力

                Dim registForm As New GroupConfirmDialog(Me._root, GroupConfirmDialogModeKeys.新規登録)

                AddHandler registForm.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler registForm.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                'フォームに登録前の情報を渡してダイアログを開く
                registForm.GroupNumber = Me._activeUnitDocument.Groups.Count + 1
                registForm.GroupNumber = 0
                registForm.Summary = Me.CreateDefaultSummary()
                registForm.PlanTypeName = Me._typeComboBox.SelectedItem.ToString
                registForm.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString)

                If registForm.ShowDialog(Me) = DialogResult.OK Then
                    ' アクティブグループを登録前にDisposeされるとイベントのActiveGroupChangedが発生して落ちるので
                    ' OKボタンクリック時の選択を解除した場合は登録前にActiveGroupを解除しておく 

                    '★手前でActiveGroupの選択が解除されるとエラー落ちするため処理を抑止し直後に復帰する
                    Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True

                    Dim newGroup As Belsara.DocumentObjects.Group = Me._activeUnitDocument.Groups.Add
                    newGroup.Activate()
                    newGroup.Summary = registForm.Summary
                    Dim targetRooms As DiagramRoom() = Me._document.DiagramRoot.Rooms.ToValidUnits(registForm.DiagramDrawingEditer.SelectedItems)
                    ' Rooms come from the dialog's diagram selection, filtered through
                    ' ToValidUnits, the same filter used in OnGroupConfirmDialog_OKButtonClicked.
                    newGroup.AddRooms(targetRooms, True)

                    ' グループの住戸を削除
                    For Each dGroup As Belsara.DocumentObjects.Group In Me._activeUnitDocument.Groups
                        If (dGroup Is newGroup) = False Then
                            For Each targetRoom As DiagramRoom In targetRooms
                                If dGroup.UnitList.Contains(targetRoom) Then
                                    dGroup.UnitList.Remove(targetRoom)
                                End If
                            Next
                        End If
                    Next

                    ' Pointing DestGroup at the new group makes the StorePage call below write the
                    ' page data into it.
                    Me._activeUnitDocument.DestGroup = newGroup

                    Me.StorePage()

                    Me.ContainerForm.RefreshGroupList()

                    ' After saving, the page is reset and no group is left active, so the next
                    ' entry starts from a blank input page with no type selected.
                    Me.ResetPage()
                    Me._activeUnitDocument.ActiveGroup = Nothing

                    ' ActiveGroupの解除を許可
                    Me._activeUnitDocument.Groups.ActiveGroupChangeEventCancel = False

                    Me.ResetTypeComboBox()

                    Me.SaveControlValues()

                End If

                RemoveHandler registForm.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler registForm.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                registForm.Dispose()

            Case EditModeKeys.設計内容の変更
                Dim saveConfirm As New GroupConfirmDialog(Me._root, GroupConfirmDialogModeKeys.上書き保存)
                AddHandler saveConfirm.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler saveConfirm.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                saveConfirm.GroupNumber = 0

                'グルーピングを行う場合は編集前の内容が表示されているためテキストボックスの中身をそのまま投げても問題ない
                'フォームに登録前の情報を渡してダイアログを開く 
                If Me._summaryTextBox.Text <> Me._activeUnitDocument.ActiveGroup.Summary Then
                    saveConfirm.Summary = Me._summaryTextBox.Text
                Else
                    'テキストボックスが変更されていない場合は設計内容の内容で更新を試みる
                    Dim gs As String = Me.CreateDefaultSummary
                    If gs.Length > 0 Then
                        saveConfirm.Summary = gs
                    Else
                        saveConfirm.Summary = Me._summaryTextBox.Text
                    End If
                End If

                saveConfirm.PreviousSummary = Me._activeUnitDocument.ActiveGroup.Summary
                saveConfirm.PlanTypeName = Me._typeComboBox.SelectedItem.ToString
                saveConfirm.RefreshDiagram(Me._typeComboBox.SelectedItem.ToString)

                If saveConfirm.ShowDialog(Me) = DialogResult.OK Then

                    ' Decides how to apply the overwrite: 0 when the document has no receipt
                    ' number, 1 when it has one and a modify reason was chosen, 10 otherwise. For
                    ' example, a receipt number with reason None gives 10, and nothing is saved.
                    Dim priorEditType As Short = 0

                    If Me._document.Properties.ReceiptNumber.Length > 0 Then
                        If saveConfirm.ModifyReason <> Belsara.DocumentObjects.GroupModifyReasonKeys.None Then
                            priorEditType = 1
                        Else
                            priorEditType = 10
                        End If
                    End If

                    Select Case priorEditType
                        Case 0, 1 ' かまわず編集, 変更内容追加

                            If priorEditType = 1 Then
                                ' With a receipt number, each overwrite appends a modify reason
                                ' record with its reason and free text to the active group.
                                Dim reason As Belsara.DocumentObjects.GroupModifyReason = Me._activeUnitDocument.ActiveGroup.ModifyReasons.Add
                                reason.ModifyReason = saveConfirm.ModifyReason
                                reason.OtherText = saveConfirm.ModifyReasonOtherText
                            End If

                            Me._activeUnitDocument.ActiveGroup.Summary = saveConfirm.Summary
                            Dim targetRooms As DiagramRoom() = Me._document.DiagramRoot.Rooms.ToValidUnits(saveConfirm.DiagramDrawingEditer.SelectedItems)
                            Me._activeUnitDocument.ActiveGroup.AddRooms(targetRooms, True)

                            For Each dGroup As Belsara.DocumentObjects.Group In Me._activeUnitDocument.Groups
                                If (dGroup Is Me._activeUnitDocument.ActiveGroup) = False Then
                                    For Each targetRoom As DiagramRoom In targetRooms
                                        If dGroup.UnitList.Contains(targetRoom) Then
                                            dGroup.UnitList.Remove(targetRoom)
                                        End If
                                    Next
                                End If
                            Next

                            ' Saving into the active group itself, so StorePage rewrites its data
                            ' rather than creating a new group.
                            Me._activeUnitDocument.DestGroup = Me._activeUnitDocument.ActiveGroup

                            Me.StorePage()

                            Me.RefreshGroupComboBox()

                            Me.ContainerForm.RefreshGroupList()

                            Me.SaveControlValues()

                        Case Else ' キャンセル
                            Exit Select

                    End Select

                End If

                RemoveHandler saveConfirm.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler saveConfirm.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                saveConfirm.Dispose()

        End Select

    End Sub

    Protected Overrides Function SearchPreexistingGroup() As Belsara.DocumentObjects.Group
        Return Nothing
    End Function

    ''' <summary>
    ''' Undoes edits after asking for confirmation, but only when the page has been edited. Input
    ''' mode clears the type and resets. Change mode resets and then reloads the active group's
    ''' stored values.
    ''' </summary>
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsEdited = True Then

            If MessageBox.Show("設計内容を編集前の状態に戻します。" & vbNewLine & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        If Me.EditMode = EditModeKeys.設計内容の入力 Then
            Me.ResetTypeComboBox()

            Me.ResetPage()

            Me.RefreshTabPages()
            Me.SaveControlValues()
        ElseIf Me.EditMode = EditModeKeys.設計内容の変更 Then

            Me.ResetPage()
            Me.RefreshPage()
            Me.SaveControlValues()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the selection shows the type prompt again, and RefreshTabPages then hides the block
    ''' panel because no index is selected.
    ''' </summary>
    Protected Sub ResetTypeComboBox()
        Me._typeComboBox.SelectedItem = Nothing
        Me._typeInputMessageLabel.Visible = True
        Me.RefreshTabPages()
    End Sub

    ''' <summary>
    ''' Builds the default group summary from the chosen standard, adding a suffix for a
    ''' not-applicable floor. For example, standard 1 with the upper floor not applicable gives
    ''' "軽量床衝撃音対策等級 上階界床なし". If both floors are not applicable, only the upper suffix is added; with
    ''' no standard chosen the result is empty.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String

        Dim summary As String = ""

        If Me._standardCheckBox1.Checked Then
            summary = "軽量床衝撃音対策等級"
        ElseIf Me._standardCheckBox2.Checked Then
            summary = "レベル低減量"
        End If

        If summary.Length > 0 Then
            If Me._upperNotApplicableCheckBox.Checked Then
                summary &= " 上階界床なし"
            ElseIf Me._lowerNotApplicableCheckBox.Checked Then
                summary &= " 下階界床なし"
            End If

        End If

        Return summary

    End Function

    ' Me._tabControl 内に表示するインプットパネルを削除・生成
    Private Sub RefreshTabPages()

        ' Skipped while the page is resetting, so the check-box changes made during a reset do not
        ' rebuild the tabs each time.
        If Me._pageResetting = True Then
            Exit Sub
        End If

        Dim showUpper As Boolean = Not Me._upperNotApplicableCheckBox.Checked
        Dim showLower As Boolean = Not Me._lowerNotApplicableCheckBox.Checked

        Me.SuspendLayout()

        ' With no design type selected the whole block panel is hidden. Layout is resumed before
        ' leaving so the Suspend and Resume calls stay paired.
        If Me._typeComboBox.SelectedIndex < 0 Then
            Me._blockMainPanel.Visible = False
            Me.ResumeLayout(True)
            Exit Sub
        Else
            Me._blockMainPanel.Visible = True
        End If

        ' 0 means no standard chosen, 1 the first standard (pulse-sound sub-pages), 2 the second
        ' (level sub-pages).
        Dim panelKey As Integer = 0

        If Me._standardCheckGroupManager.CheckedItem Is Nothing = False Then

            If Me._standardCheckGroupManager.CheckedItem Is Me._standardCheckBox1 Then
                Me._headerLabel1.Text = "8-2 イ 軽量床衝撃音対策等級"
                panelKey = 1
            ElseIf Me._standardCheckGroupManager.CheckedItem Is Me._standardCheckBox2 Then
                Me._headerLabel1.Text = "8-2 ロ 軽量床衝撃音レベル低減量"
                panelKey = 2
            End If

            Me._headerLabel1.Visible = True
            Me._upperNotApplicableCheckBox.Visible = True
            Me._lowerNotApplicableCheckBox.Visible = True
            Me._tabControl.Visible = True

        Else
            Me._headerLabel1.Visible = False
            Me._upperNotApplicableCheckBox.Visible = False
            Me._lowerNotApplicableCheckBox.Visible = False
            Me._tabControl.Visible = False
        End If

        ' A Label stored in the header's Tag follows the header's visibility.
        If (Me._headerLabel1.Tag Is Nothing) = False AndAlso (TypeOf Me._headerLabel1.Tag Is Label) Then
            Dim tagLabel As Label = Me._headerLabel1.Tag
            tagLabel.Visible = Me._headerLabel1.Visible
        End If

        If showUpper Then

            Select Case panelKey

                Case 1

                    ' Reuses the existing sub-page if it already has the class required by the
                    ' standard. Otherwise it replaces it, so switching standards discards the old
                    ' sub-page's inputs. With panelKey 0, the current sub-pages are kept but
                    ' hidden.
                    If (Me._upperMax Is Nothing = True) OrElse (Me._upperMax Is Nothing = False AndAlso TypeOf Me._upperMax Is UnitSoundLightFloorPulseSound = False) Then

                        If Me._upperMax Is Nothing = False Then
                            ' Moving the panel back under its own form takes it out of the tab
                            ' page, so disposing the form disposes the panel too instead of
                            ' leaving it behind in the tab.
                            Me._upperMax.WorkAreaPanel.Parent = Me._upperMax
                            Me._upperMax.Dispose()
                            Me._upperMax = Nothing
                        End If

                        Me._upperMax = New UnitSoundLightFloorPulseSound(Me._root, Me, SoundDataBlockKeys.上階_最高)

                    End If

                    If (Me._upperMin Is Nothing = True) OrElse (Me._upperMin Is Nothing = False AndAlso TypeOf Me._upperMin Is UnitSoundLightFloorPulseSound = False) Then

                        If Me._upperMin Is Nothing = False Then
                            Me._upperMin.WorkAreaPanel.Parent = Me._upperMin
                            Me._upperMin.Dispose()
                            Me._upperMin = Nothing
                        End If

                        Me._upperMin = New UnitSoundLightFloorPulseSound(Me._root, Me, SoundDataBlockKeys.上階_最低)

                    End If

                Case 2

                    If (Me._upperMax Is Nothing = True) OrElse (Me._upperMax Is Nothing = False AndAlso TypeOf Me._upperMax Is UnitSoundLightFloorLevel = False) Then

                        If Me._upperMax Is Nothing = False Then
                            Me._upperMax.WorkAreaPanel.Parent = Me._upperMax
                            Me._upperMax.Dispose()
                            Me._upperMax = Nothing
                        End If

                        Me._upperMax = New UnitSoundLightFloorLevel(Me._root, Me, SoundDataBlockKeys.上階_最高)

                    End If

                    If (Me._upperMin Is Nothing = True) OrElse (Me._upperMin Is Nothing = False AndAlso TypeOf Me._upperMin Is UnitSoundLightFloorLevel = False) Then

                        If Me._upperMin Is Nothing = False Then
                            Me._upperMin.WorkAreaPanel.Parent = Me._upperMin
                            Me._upperMin.Dispose()
                            Me._upperMin = Nothing
                        End If

                        Me._upperMin = New UnitSoundLightFloorLevel(Me._root, Me, SoundDataBlockKeys.上階_最低)

                    End If


            End Select

            If Me._upperMax Is Nothing = False Then
                ' Places each sub-page's work area panel inside its tab, filling it; the panel is
                ' visible only once a standard is chosen.
                Me._upperMax.WorkAreaPanel.Parent = Me._upperFloorMaxTabPage
                Me._upperMax.WorkAreaPanel.Dock = DockStyle.Fill
                Me._upperMax.WorkAreaPanel.Visible = (panelKey <> 0)
            End If

            If Me._upperMin Is Nothing = False Then
                Me._upperMin.WorkAreaPanel.Parent = Me._upperFloorMinTabPage
                Me._upperMin.WorkAreaPanel.Dock = DockStyle.Fill
                Me._upperMin.WorkAreaPanel.Visible = (panelKey <> 0)
            End If

            ' The information labels on the upper tabs replace the sub-pages when no standard is
            ' chosen.
            Me._informationLabel1.Visible = (panelKey = 0)
            Me._informationLabel2.Visible = (panelKey = 0)

        Else
            Me._upperMax.WorkAreaPanel.Dock = DockStyle.None
            Me._upperMax.WorkAreaPanel.Visible = False
            Me._upperMin.WorkAreaPanel.Dock = DockStyle.None
            Me._upperMin.WorkAreaPanel.Visible = False

            ' A not-applicable upper floor hides both upper sub-pages and shows a notice on both
            ' upper tabs instead.
            Me._informationLabel1.Text = "上階界床該当なし"
            Me._informationLabel1.Visible = True
            Me._informationLabel2.Text = "上階界床該当なし"
            Me._informationLabel2.Visible = True
        End If

        ' When no standard is chosen, this prompt overrides the not-applicable notice set above.
        If panelKey = 0 Then
            Me._informationLabel1.Text = "基準を選択してください。"
            Me._informationLabel2.Text = "基準を選択してください。"
        End If

        If showLower Then

            Select Case panelKey

                Case 1

                    If (Me._lowerMax Is Nothing = True) OrElse (Me._lowerMax Is Nothing = False AndAlso TypeOf Me._lowerMax Is UnitSoundLightFloorPulseSound = False) Then

                        If Me._lowerMax Is Nothing = False Then
                            Me._lowerMax.WorkAreaPanel.Parent = Me._lowerMax
                            Me._lowerMax.Dispose()
                            Me._lowerMax = Nothing
                        End If

                        Me._lowerMax = New UnitSoundLightFloorPulseSound(Me._root, Me, SoundDataBlockKeys.下階_最高)

                    End If

                    If (Me._lowerMin Is Nothing = True) OrElse (Me._lowerMin Is Nothing = False AndAlso TypeOf Me._lowerMin Is UnitSoundLightFloorPulseSound = False) Then

                        If Me._lowerMin Is Nothing = False Then
                            Me._lowerMin.WorkAreaPanel.Parent = Me._lowerMin
                            Me._lowerMin.Dispose()
                            Me._lowerMin = Nothing
                        End If

                        Me._lowerMin = New UnitSoundLightFloorPulseSound(Me._root, Me, SoundDataBlockKeys.下階_最低)

                    End If

                Case 2

                    If (Me._lowerMax Is Nothing = True) OrElse (Me._lowerMax Is Nothing = False AndAlso TypeOf Me._lowerMax Is UnitSoundLightFloorLevel = False) Then

                        If Me._lowerMax Is Nothing = False Then
                            Me._lowerMax.WorkAreaPanel.Parent = Me._lowerMax
                            Me._lowerMax.Dispose()
                            Me._lowerMax = Nothing
                        End If

                        Me._lowerMax = New UnitSoundLightFloorLevel(Me._root, Me, SoundDataBlockKeys.下階_最高)

                    End If

                    If (Me._lowerMin Is Nothing = True) OrElse (Me._lowerMin Is Nothing = False AndAlso TypeOf Me._lowerMin Is UnitSoundLightFloorLevel = False) Then

                        If Me._lowerMin Is Nothing = False Then
                            Me._lowerMin.WorkAreaPanel.Parent = Me._lowerMin
                            Me._lowerMin.Dispose()
                            Me._lowerMin = Nothing
                        End If

                        Me._lowerMin = New UnitSoundLightFloorLevel(Me._root, Me, SoundDataBlockKeys.下階_最低)

                    End If
            End Select

            If Me._lowerMax Is Nothing = False Then
                ' The lower tabs repeat the upper logic with the lower-floor keys and the tab
                ' pages at indexes 2 and 3.
                Me._lowerMax.WorkAreaPanel.Parent = Me._lowerFloorMaxTabPage
                Me._lowerMax.WorkAreaPanel.Dock = DockStyle.Fill
                Me._lowerMax.WorkAreaPanel.Visible = True
            End If

            If Me._lowerMin Is Nothing = False Then
                Me._lowerMin.WorkAreaPanel.Parent = Me._lowerFloorMinTabPage
                Me._lowerMin.WorkAreaPanel.Dock = DockStyle.Fill
                Me._lowerMin.WorkAreaPanel.Visible = True
            End If

            Me._informationLabel3.Visible = (panelKey = 0)
            Me._informationLabel4.Visible = (panelKey = 0)

        Else
            Me._lowerMax.WorkAreaPanel.Visible = False
            Me._lowerMin.WorkAreaPanel.Visible = False

            Me._informationLabel3.Text = "下階界床該当なし"
            Me._informationLabel3.Visible = True
            Me._informationLabel4.Text = "下階界床該当なし"
            Me._informationLabel4.Visible = True
        End If

        If panelKey = 0 Then
            Me._informationLabel3.Text = "基準を選択してください。"
            Me._informationLabel4.Text = "基準を選択してください。"
        End If

        ' Rebuilds the list of input controls after sub-pages were created, replaced or moved, so
        ' the list matches the controls now on the page.
        Me.InitializeInputControlsList(Me._documentWorkAreaPanel)

        Me.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' The check group for the two standards; its CheckedChanged event rebuilds the tab pages.
    ''' </summary>
    Private WithEvents _standardCheckGroupManager As CheckGroupManager = Nothing
    Private _isWooden As Boolean = False

    ''' <summary>
    ''' The four sub-pages (upper and lower floor, maximum and minimum). Each holds either a
    ''' pulse-sound or a level sub-page depending on the standard, or Nothing until a standard has
    ''' been chosen once.
    ''' </summary>
    Private _upperMax As UnitWorkPageSoundFormBase = Nothing
    Private _upperMin As UnitWorkPageSoundFormBase = Nothing
    Private _lowerMax As UnitWorkPageSoundFormBase = Nothing
    Private _lowerMin As UnitWorkPageSoundFormBase = Nothing

    ''' <summary>
    ''' Rebuilds the tabs for the new not-applicable state, then shows the first tab of the floor
    ''' whose check changed.
    ''' </summary>
    Private Sub OnNotApplicableCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _upperNotApplicableCheckBox.CheckedChanged, _lowerNotApplicableCheckBox.CheckedChanged
        Me.RefreshTabPages()

        If sender Is Me._upperNotApplicableCheckBox Then
            Me._tabControl.SelectedTab = Me._upperFloorMaxTabPage
        ElseIf sender Is Me._lowerNotApplicableCheckBox Then
            Me._tabControl.SelectedTab = Me._lowerFloorMaxTabPage
        End If
    End Sub

    Private Sub _standardCheckGroupManager_CheckedChanged(sender As Object, e As CheckGroupManager.CheckedChangedEventArgs) Handles _standardCheckGroupManager.CheckedChanged
        Me.RefreshTabPages()
    End Sub

    ''' <summary>
    ''' Runs when a tab is about to be left, so hidden inputs on that tab are cleared before another
    ''' tab is shown.
    ''' </summary>
    Private Sub _tabControl_SelectIndexChangeing(sender As Object, e As TabControlCancelEventArgs) Handles _tabControl.Deselecting
        Me.HideCtrlValueClear(e.TabPage)
    End Sub

    ''' <summary>
    ''' Clears TextBox, CheckBox and ComboBox controls that report not visible, recursing into
    ''' GroupBox and Panel containers only. Visible also reads false for a control inside a hidden
    ''' container, so inputs in a hidden group box are cleared too.
    ''' </summary>
    Private Sub HideCtrlValueClear(ctrl As Control)
        For Each c As Control In ctrl.Controls
            Select Case True

                Case TypeOf c Is TextBox

                    If c.Visible = False Then
                        Dim t As TextBox = c
                        t.Text = ""
                    End If

                Case TypeOf c Is CheckBox

                    If c.Visible = False Then
                        Dim t As CheckBox = c
                        t.Checked = False
                    End If

                Case TypeOf c Is ComboBox

                    If c.Visible = False Then
                        Dim t As ComboBox = c
                        t.SelectedIndex = -1
                    End If

                Case TypeOf c Is GroupBox, TypeOf c Is Panel
                    Me.HideCtrlValueClear(c)

            End Select
        Next
    End Sub

    Private Sub _tabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _tabControl.SelectedIndexChanged
        ' Tab indexes 0 to 3 match the upper maximum, upper minimum, lower maximum and lower
        ' minimum sub-pages. Focus goes to the first active control of the one shown.
        Select Case Me._tabControl.SelectedIndex
            Case 0
                If Me._upperMax Is Nothing = False Then
                    Me._upperMax.WorkAreaPanel.Focus()
                    Me._upperMax.GetFirstActiveControl(Me._upperMax.WorkAreaPanel).Focus()
                End If
            Case 1
                If Me._upperMin Is Nothing = False Then
                    Me._upperMin.WorkAreaPanel.Focus()
                    Me._upperMin.GetFirstActiveControl(Me._upperMin.WorkAreaPanel).Focus()
                End If
            Case 2
                If Me._lowerMax Is Nothing = False Then
                    Me._lowerMax.WorkAreaPanel.Focus()
                    Me._lowerMax.GetFirstActiveControl(Me._lowerMax.WorkAreaPanel).Focus()
                End If
            Case 3
                If Me._lowerMin Is Nothing = False Then
                    Me._lowerMin.WorkAreaPanel.Focus()
                    Me._lowerMin.GetFirstActiveControl(Me._lowerMin.WorkAreaPanel).Focus()
                End If
        End Select
    End Sub

    Private Sub _blockMainPanel_Resize(sender As Object, e As EventArgs) Handles _blockMainPanel.Resize
        ' Keeps the tab control's left offset as an equal right margin and leaves ControlMargin
        ' below it. For example, a client width of 800 with Left 10 gives a width of 780.
        Me._tabControl.Size = New Size(Me._blockMainPanel.ClientSize.Width - Me._tabControl.Left * 2, Me._blockMainPanel.ClientSize.Height - Me._tabControl.Top - ZALLALORConstants.ControlMargin)
    End Sub

    ''' <summary>
    ''' Hides the type prompt once a type is chosen and rebuilds the tabs, which show the block
    ''' panel only when an index is selected.
    ''' </summary>
    Private Sub _typeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _typeComboBox.SelectedIndexChanged
        Me._typeInputMessageLabel.Visible = (Me._typeComboBox.SelectedItem Is Nothing)
        Me.RefreshTabPages()
    End Sub

    ''' <summary>
    ''' In change mode the type can only be changed while this box is checked. Unchecking it
    ''' restores the type name stored in the document, if that name is in the list.
    ''' </summary>
    Private Sub _allowChangePlanTypeCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _allowChangePlanTypeCheckBox.CheckedChanged

        Me._typeComboBox.Enabled = Me._allowChangePlanTypeCheckBox.Checked

        If Me._allowChangePlanTypeCheckBox.Checked = False Then

            Dim document As Belsara.DocumentObjects.DocumentUnitSoundLightFloor = CType(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundLightFloor)

            If Me._typeComboBox.Items.Contains(document.GetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.設計タイプ名)) Then
                Me._typeComboBox.SelectedItem = document.GetValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.設計タイプ名)
            End If
        End If

    End Sub


End Class
End Namespace
