' Edits one unit's party-wall sound check and stores it in a group of the unit document. The
' stored values are a not-applicable flag, a rank from 1 to 4, and then either a certificate
' number or four structure checkboxes plus three incidental-condition checkboxes. RefreshPage
' loads the document into the controls through SetData, and StorePage writes the controls back
' after clearing the destination group's dictionary. Every checkbox change goes through
' ReflectionRank, the one place that decides which controls are enabled and which disabled ones
' get unchecked. Registering opens a GroupConfirmDialog: RefreshDiagram colours the rooms, the OK
' handler checks the selection, and StorePage then saves into the new or active group.
Imports Belsara
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.UserControlObjects

Namespace ZALLALOR
Public Class UnitSoundWall

    ''' <summary>
    ''' Holds the four structure checkboxes; its CheckedChanged event is routed to ReflectionRank by
    ''' OnGroupCheckBox_CheckedChanged.
    ''' </summary>
    Private WithEvents _specCheckGroupManager As CheckGroupManager = Nothing

    Private WithEvents _incidentalConditionCheckGroupManager As CheckGroupManager = Nothing


    ''' <summary>
    ''' Calls only InitializeComponent, so the document, display key, description tags and rank
    ''' items stay unset.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The steps run in order: base setup, designer controls, document binding, then the form
    ''' initialisation that depends on _displayItemKey.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)

        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        '自分の住戸チェックドキュメントをセット
        Me.ActiveUnitDocument = _root.ActiveDocument.UnitSoundWall

        _displayItemKey = WorkPageKeys.住戸_音_界壁

        Me.InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        Me.InitializeControlDesignSettings(Me)

        '記載図書のタグ設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1

        ' The same panel is later passed to LoadDescription, SaveDescription, ConnectDescription
        ' and ReleaseDescription, so these keys must stay attached to the matching controls.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        '仕様と付帯条件用チェックグループマネージャを作成
        _specCheckGroupManager = New CheckGroupManager

        ' Only the structure boxes are registered, so a change to any of them is reported through
        ' the manager's CheckedChanged.
        _specCheckGroupManager.AddItem(_wallSpecCheckBox1)
        _specCheckGroupManager.AddItem(_wallSpecCheckBox2)
        _specCheckGroupManager.AddItem(_wallSpecCheckBox3)
        _specCheckGroupManager.AddItem(_wallSpecCheckBox4)

        '等級グループチェックボックス
        With Me._wallRankGroupCheckBox

            ' The group is read through a single CheckedItem everywhere in this class, so only one
            ' rank is meant to be checked at a time.
            .Exclusive = True
            .FixedColumnPitch = True

            ' Each item's Tag is its rank as an Integer. SetData finds items with FindItemByTag,
            ' and StorePage, ReflectionRank and CreateDefaultSummary read the Tag back with CType.
            Me._inputControls.Add(.AddItem("等級４", 4))
            Me._inputControls.Add(.AddItem("等級３", 3))
            Me._inputControls.Add(.AddItem("等級２", 2))
            Me._inputControls.Add(.AddItem("等級１", 1))

            ' With the four rank items added above, this sets MaxColumns to 4.
            .MaxColumns = .Items.Count

            .MaximumColumnSpan() = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace() = ZALLALORConstants.RankGroupComboBoxItemSpace

            .Refresh()

        End With

        ' Runs after the rank items exist, so they are included in the tab order.
        Me.InitializeTabIndex(Me._workAreaPanel)

        root.SetHelpTopic(Me, HelpTopicIDs.等価損失等級_界壁)

    End Sub


    ''' <summary>
    ''' Loads only when both ActiveGroup and ActiveUnitDocument are set. The not-applicable flag
    ''' overrides everything else, and a certificate excludes the structure and condition boxes.
    ''' </summary>
    Protected Sub SetData()

        Dim userDocument As DocumentUnitSoundWall

        Dim rankValue As Integer

        Dim chk As CheckBox

        If Not Me.ActiveGroup Is Nothing AndAlso Not Me.ActiveUnitDocument Is Nothing Then

            userDocument = Me.ActiveUnitDocument

            If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_該当なし) Then


                _wallNotApplicableCheckBox.Checked = True

            Else

                '等級
                rankValue = userDocument.GetIntValue(DocumentUnitSoundWallKeys.界壁_等級)

                ' A rank of 0 or less selects no item, and all rank-dependent boxes stay disabled
                ' after ReflectionRank.
                If rankValue > 0 Then

                    chk = _wallRankGroupCheckBox.FindItemByTag(rankValue, True)

                    ' FindItemByTag can return Nothing, for example for a stored rank of 5, and
                    ' then no rank is checked.
                    If Not chk Is Nothing Then chk.Checked = True

                End If

                '認定書の活用
                If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用) Then

                    _wallCredentialCheckBox.Checked = True

                    _wallCredentialTextBox.Text = userDocument.GetValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用_認定番号)

                Else

                    '構造・仕様 

                    If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_26cm以上) Then

                        ' The chain is ElseIf, so only the first true flag is restored, in the
                        ' order 26cm, 18cm, 12cm, other.
                        _wallSpecCheckBox1.Checked = True

                    ElseIf userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_18cm以上) Then

                        _wallSpecCheckBox2.Checked = True

                    ElseIf userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_12cm以上) Then

                        _wallSpecCheckBox3.Checked = True

                    ElseIf userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_その他) Then

                        _wallSpecCheckBox4.Checked = True

                    End If

                    '付帯条件
                    If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_付帯条件_コンセントボックス等) Then

                        _wallIncidentalConditionCheckBox1.Checked = True

                    End If

                    If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_付帯条件_GL工法としない) Then

                        _wallIncidentalConditionCheckBox2.Checked = True

                    End If

                    If userDocument.GetBoolValue(DocumentUnitSoundWallKeys.界壁_付帯条件_第30条の規定に適合) Then

                        _wallIncidentalConditionCheckBox3.Checked = True

                    End If


                End If

            End If


            '記載図書
            Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

        End If

        ' Runs even when nothing was loaded, so enabled states always match the controls. Example:
        ' rank 4 with the 18cm flag stored checks box 2, but only box 1 is enabled for rank 4, so
        ' box 2 is unchecked here.
        Me.ReflectionRank()

    End Sub


    ''' <summary>
    ''' Base refresh runs first, then the data load, then the certificate field states, then
    ''' ConnectDescription, which ReleaseDescription undoes in WorkPageClosing.
    ''' </summary>
    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        Me.SetData()

        Me.RefreshEnableState()

        '記載図書表示初期化
        Me.ConnectDescription(_descriptionPanel)


    End Sub

    ''' <summary>
    ''' Description display is released before the description data is saved to the active unit
    ''' document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()

        MyBase.WorkPageClosing()

        '記載図書表示初期化
        Me.ReleaseDescription(_descriptionPanel)

        '記載図書データ保存
        Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

    End Sub

    Public Overrides Sub StorePage()

        MyBase.StorePage()


        ' Checked after the base call, so whatever the base StorePage decides can stop the write.
        If Me.CancelStorePage Then Exit Sub

        Dim userDocument As DocumentUnitSoundWall

        ' Requires DestGroup; the registration code sets it just before calling StorePage.
        If Not Me.ActiveUnitDocument Is Nothing AndAlso Not Me.ActiveUnitDocument.DestGroup Is Nothing Then

            userDocument = Me.ActiveUnitDocument

            ' Clearing first means nothing stored earlier in that dictionary survives. Below, only
            ' checked states are written as "True", and nothing is written for unchecked boxes.
            userDocument.DestGroup.DataDictionary.Clear()

            If Me._wallNotApplicableCheckBox.Checked Then

                userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_該当なし, "True")

            Else

                ' Stays 0 when no rank is checked, which then blocks all three incidental
                ' conditions below even if their boxes are checked.
                Dim rank As Integer = 0

                '等級
                If _wallRankGroupCheckBox.CheckedItem IsNot Nothing Then

                    rank = CType(_wallRankGroupCheckBox.CheckedItem.Tag, Integer)

                    userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_等級, rank.ToString)

                End If

                If Me._wallCredentialCheckBox.Checked Then

                    '認定書等の活用
                    '======================

                    userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用, "True")

                    ' An empty certificate number is not stored, so only the certificate flag is
                    ' written.
                    If Me._wallCredentialTextBox.Text.Length > 0 Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用_認定番号, Me._wallCredentialTextBox.Text)
                    End If

                Else

                    '界壁の構造・仕様
                    '=====================
                    If Me._wallSpecCheckBox1.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_26cm以上, "True")

                    End If

                    If Me._wallSpecCheckBox2.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_18cm以上, "True")

                    End If

                    If Me._wallSpecCheckBox3.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_12cm以上, "True")

                    End If

                    If Me._wallSpecCheckBox4.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_その他, "True")

                    End If

                    '付帯条件
                    '======================
                    If rank >= 2 And Me._wallIncidentalConditionCheckBox1.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_付帯条件_コンセントボックス等, "True")

                    End If

                    If rank >= 2 And Me._wallIncidentalConditionCheckBox2.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_付帯条件_GL工法としない, "True")

                    End If

                    If rank >= 1 And Me._wallIncidentalConditionCheckBox3.Checked Then

                        userDocument.SetValue(DocumentUnitSoundWallKeys.界壁_付帯条件_第30条の規定に適合, "True")

                    End If

                End If

            End If

            '記載図書保存
            Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

        End If

    End Sub

    ''' <summary>
    ''' Builds the proposed group summary from the current controls: "該当なし" when not applicable, or
    ''' "等級" plus the rank, so rank 3 gives "等級3". It returns an empty string when no rank is
    ''' chosen, and the change-mode branch relies on that to fall back to the summary textbox.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String

        Dim summaryString As String = ""

        If _wallNotApplicableCheckBox.Checked Then

            summaryString = "該当なし"

        ElseIf _wallRankGroupCheckBox.CheckedItem IsNot Nothing Then

            Dim rank As Integer = CType(_wallRankGroupCheckBox.CheckedItem.Tag, Integer)

            summaryString = "等級" & rank.ToString

        End If

        Return summaryString

    End Function

    ''' <summary>
    ''' The first Select only checks for duplicates when entering new content. The second Select
    ''' opens the dialog either to register a new group or to overwrite the active one.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me._activeUnitDocument Is Nothing Then Exit Sub

        Select Case ContainerForm.EditMode

            Case EditModeKeys.設計内容の入力


                Dim targetGroup As Group = Me.SearchPreexistingGroup()

                If Not targetGroup Is Nothing AndAlso _
                    targetGroup IsNot Me._activeUnitDocument.ActiveGroup Then

                    ' IndexOf is zero-based, so a duplicate at index 0 is reported as グループ1.
                    MessageBox.Show("グループ" & (targetGroup.IndexOf + 1).ToString & "に同じ設計内容が登録されています。", _
                               Application.ProductName, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Warning)

                    Exit Sub

                End If

            Case Else

        End Select

        Select Case ContainerForm.EditMode

            Case EditModeKeys.設計内容の入力

                ' In new-registration mode the proposed number is one past the current count, so
                ' with 3 groups the dialog shows 4.
                Dim ConfirmDialog As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.新規登録)

                AddHandler ConfirmDialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler ConfirmDialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                ConfirmDialog.GroupNumber = _activeUnitDocument.Groups.Count + 1

                ConfirmDialog.DiagramDrawingEditer.ActiveItem = Nothing

                ConfirmDialog.Summary = CreateDefaultSummary()

                RefreshDiagram(ConfirmDialog)

                If ConfirmDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    _activeUnitDocument.Groups.ActiveGroupChangeEventCancel = True

                    Dim newGroup As Group

                    newGroup = _activeUnitDocument.Groups.Add

                    newGroup.Activate()

                    newGroup.Summary = ConfirmDialog.Summary

                    newGroup.SetActiveStatus()

                    Dim selectedUnits() As DiagramRoom = Me._document.DiagramRoot.Rooms.ToValidUnits(ConfirmDialog.DiagramDrawingEditer.SelectedItems)

                    newGroup.AddRooms(selectedUnits)

                    Dim gr As Group
                    Dim ur As DiagramRoom

                    ' Removes the selected rooms from every other group, so each room ends up in a
                    ' single group.
                    For Each gr In _activeUnitDocument.Groups
                        If Not gr Is newGroup Then
                            For Each ur In selectedUnits
                                If gr.UnitList.Contains(ur) Then gr.UnitList.Remove(ur)
                            Next
                        End If
                    Next

                    ' DestGroup must point to the new group before StorePage, which writes nothing
                    ' when DestGroup is Nothing.
                    _activeUnitDocument.DestGroup = newGroup
                    Me.StorePage()

                    ContainerForm.RefreshGroupList()

                    Me.ResetPage()

                    _activeUnitDocument.ActiveGroup = Nothing
                    _activeUnitDocument.Groups.ActiveGroupChangeEventCancel = False

                End If

                ' Handlers are detached whether or not OK was pressed, before the dialog is
                ' disposed.
                RemoveHandler ConfirmDialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler ConfirmDialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                ConfirmDialog.Dispose()

            Case EditModeKeys.設計内容の変更

                Dim ConfirmDialog As New GroupConfirmDialog(_root, GroupConfirmDialogModeKeys.上書き保存)

                AddHandler ConfirmDialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                AddHandler ConfirmDialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                ' Assumes an active group exists in change mode, since its Number and Summary are
                ' read directly.
                ConfirmDialog.GroupNumber = _activeUnitDocument.ActiveGroup.Number

                Dim summaryString As String = CreateDefaultSummary()

                If summaryString.Length > 0 Then

                    ConfirmDialog.Summary = summaryString

                Else

                    ConfirmDialog.Summary = _summaryTextBox.Text()

                End If

                ConfirmDialog.PreviousSummary = _activeUnitDocument.ActiveGroup.Summary

                RefreshDiagram(ConfirmDialog)

                If ConfirmDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    ' Set to 0 when there is no receipt number, so the save runs without a reason.
                    ' Set to 1 when there is a receipt number and a reason, so a reason is
                    ' appended, then the save runs. Set to 10 when there is a receipt number but
                    ' no reason, so nothing is saved after OK.
                    Dim modifyReasonAddFlag As Short = 0

                    If _document.Properties.ReceiptNumber.Length > 0 Then

                        If ConfirmDialog.ModifyReason <> GroupModifyReasonKeys.None Then

                            modifyReasonAddFlag = 1

                        Else

                            modifyReasonAddFlag = 10

                        End If

                    End If

                    If modifyReasonAddFlag = 0 OrElse modifyReasonAddFlag = 1 Then

                        If modifyReasonAddFlag = 1 Then

                            Dim modifyReason As GroupModifyReason = _activeUnitDocument.ActiveGroup.ModifyReasons.Add
                            modifyReason.ModifyReason = ConfirmDialog.ModifyReason
                            modifyReason.OtherText = ConfirmDialog.ModifyReasonOtherText

                        End If

                        _activeUnitDocument.ActiveGroup.Summary = ConfirmDialog.Summary

                        Dim selectedUnits() As DiagramRoom = Me._document.DiagramRoot.Rooms.ToValidUnits(ConfirmDialog.DiagramDrawingEditer.SelectedItems)

                        _activeUnitDocument.ActiveGroup.AddRooms(selectedUnits)

                        Dim gr As Group
                        Dim ur As DiagramRoom

                        For Each gr In _activeUnitDocument.Groups
                            If Not gr Is _activeUnitDocument.ActiveGroup Then
                                For Each ur In selectedUnits
                                    If gr.UnitList.Contains(ur) Then gr.UnitList.Remove(ur)
                                Next
                            End If
                        Next

                        ' StorePage overwrites the active group in place.
                        _activeUnitDocument.DestGroup = _activeUnitDocument.ActiveGroup

                        Me.StorePage()

                        Me.RefreshGroupComboBox()

                        ContainerForm.RefreshGroupList()

                        Me.SaveControlValues()

                    End If

                End If


                RemoveHandler ConfirmDialog.OkButton_Clicked, AddressOf OnGroupConfirmDialog_OKButtonClicked
                RemoveHandler ConfirmDialog.InitializeRoomSelection, AddressOf OnInitializeRoomSelection

                ConfirmDialog.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Builds the dialog's drawing styles. The first style holds units whose wall flag disagrees
    ''' with the not-applicable box, and the second holds unregistered units in new-file mode. Each
    ''' group then gets a style in its own colour, and in change mode a final style takes over the
    ''' rooms this work page may not modify. The diagram is always drawn at the end.
    ''' </summary>
    Private Sub RefreshDiagram(ByVal confirmDialog As GroupConfirmDialog)

        ' With no active work page, the styles are not rebuilt and only Draw runs.
        If Me._document.ActiveWorkPage Is Nothing Then

        Else

            confirmDialog.DiagramDrawingEditer.DrawingStyles.Clear()

            confirmDialog.DiagramDrawingEditer.SelectedItems.Clear()

            ' Makes the first item of the active group the dialog's active item.
            Dim FirstItemExists As Boolean = True

            Dim work As UnitWorkPageFormBase = Me._document.ActiveWorkPage.WorkPageForm

            If Not work.ActiveUnitDocument Is Nothing Then

                '自分以外の住戸用のスタイル作成
                Dim otherUnitOtherGroupItemStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                confirmDialog.DiagramDrawingEditer.DrawingStyles.Add(otherUnitOtherGroupItemStyle)

                '自分の未登録住戸のスタイル作成
                Dim unregisteredItemStyle As New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)
                confirmDialog.DiagramDrawingEditer.DrawingStyles.Add(unregisteredItemStyle)

                If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then


                    Dim unit As DiagramRoom

                    For Each unit In Me._document.DiagramRoot.Rooms.ToValidUnits

                        ' In new-file mode, units already selected for 音8_3 are skipped, so only
                        ' the others go into the unregistered style.
                        If unit.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected Then Continue For

                        Dim item As DiagramDrawingItem

                        For Each item In unit.DrawingItems

                            unregisteredItemStyle.DrawingItems.Add(item)

                        Next

                    Next

                End If

                Dim otherApproriateSummryString As String = ""


                Dim groupStyle As DiagramDrawingStyle

                Dim otherUnitGroup As Group

                For Each otherUnitGroup In work.ActiveUnitDocument.Groups

                    ' Text colour follows the group colour: HighlightText on dark colours,
                    ' ControlText otherwise.
                    groupStyle = New DiagramDrawingStyle(otherUnitGroup.GroupColor, If(ZALLALORConstants.IsDark(otherUnitGroup.GroupColor), SystemColors.HighlightText, SystemColors.ControlText), True)

                    confirmDialog.DiagramDrawingEditer.DrawingStyles.Add(groupStyle)

                    Dim unit As DiagramRoom

                    For Each unit In otherUnitGroup.UnitList


                        ' Units not selected for 音8_3 are not drawn in any group colour.
                        If Not unit.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected Then Continue For

                        Dim item As DiagramDrawingItem

                        For Each item In unit.DrawingItems

                            ' This is an exclusive-or: a unit goes grey when its 界壁_界床の有無_界壁 flag
                            ' differs from the not-applicable box, for example flag True with the
                            ' box unchecked. The OK handler also rejects that same pairing.
                            If (Not unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) And Me._wallNotApplicableCheckBox.Checked) Or _
                            (unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) And Not Me._wallNotApplicableCheckBox.Checked) Then

                                otherUnitOtherGroupItemStyle.DrawingItems.Add(item)

                            Else

                                ' Items of the active group are also preselected, and that group's
                                ' style becomes the dialog's current style.
                                If otherUnitGroup Is work.ActiveUnitDocument.ActiveGroup Then

                                    confirmDialog.CurrentGroupStyle = groupStyle

                                    groupStyle.DrawingItems.Add(item)

                                    confirmDialog.DiagramDrawingEditer.SelectedItems.Add(item)

                                    If FirstItemExists Then
                                        FirstItemExists = False
                                        confirmDialog.DiagramDrawingEditer.ActiveItem = item
                                    End If

                                Else

                                    groupStyle.DrawingItems.Add(item)

                                End If

                            End If

                        Next

                    Next

                Next

                ' With no active group, as in new registration, mismatched 住戸 rooms are greyed.
                ' The first 住戸 room whose items belong to no style then becomes the active item.
                If work.ActiveUnitDocument.ActiveGroup Is Nothing Then

                    Dim unit As DiagramRoom

                    For Each unit In Me._document.DiagramRoot.Rooms

                        If unit.RoomType <> DiagramRoom.RoomTypes.住戸 Then Continue For

                        Dim item As DiagramDrawingItem

                        For Each item In unit.DrawingItems

                            If (Not unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) And Me._wallNotApplicableCheckBox.Checked) Or _
                            (unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) And Not Me._wallNotApplicableCheckBox.Checked) Then

                                otherUnitOtherGroupItemStyle.DrawingItems.Add(item)

                            End If


                        Next

                    Next


                    For Each unit In Me._document.DiagramRoot.Rooms

                        If unit.RoomType <> DiagramRoom.RoomTypes.住戸 Then Continue For

                        ' Reset per room but not per item, so a room counts as styled if any one
                        ' of its items appears in any style.
                        Dim styleExists As Boolean = False

                        Dim item As DiagramDrawingItem

                        For Each item In unit.DrawingItems

                            Dim itemStyle As DiagramDrawingStyle

                            For Each itemStyle In confirmDialog.DiagramDrawingEditer.DrawingStyles
                                If itemStyle.DrawingItems.Contains(item) Then
                                    styleExists = True
                                    Exit For
                                End If
                            Next

                        Next

                        If styleExists = False AndAlso unit.DrawingItems.Count > 0 Then

                            confirmDialog.DiagramDrawingEditer.ActiveItem = unit.DrawingItems(0)

                            Exit For

                        End If

                    Next

                End If


            End If

            ' The modify style is added last and each matching item is removed from every earlier
            ' style first, so it overrides group and grey colouring. This applies to rooms other
            ' than 空間_屋外 with no modify record, or whose record lacks this work page's key.
            If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

                Dim modifyItemStyle As DiagramDrawingStyle

                modifyItemStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.HighlightText, True)

                confirmDialog.DiagramDrawingEditer.DrawingStyles.Add(modifyItemStyle)

                Dim unit As DiagramRoom

                For Each unit In Me._document.DiagramRoot.Rooms

                    If unit.RoomType = DiagramRoom.RoomTypes.空間_屋外 Then Continue For

                    Dim modifyTarget As Boolean = False

                    Dim modifyRoomItem As ModifyRoom

                    modifyRoomItem = Me._document.ModifyRooms.TryCurrentRoomItem(unit)

                    If modifyRoomItem Is Nothing Then

                        modifyTarget = True

                    ElseIf Not modifyRoomItem.ModifyItems.Contains(Me._document.ActiveWorkPage.Key) Then

                        modifyTarget = True

                    End If

                    If modifyTarget Then

                        Dim item As DiagramDrawingItem

                        For Each item In unit.DrawingItems

                            Dim itemStyle As DiagramDrawingStyle

                            For Each itemStyle In confirmDialog.DiagramDrawingEditer.DrawingStyles

                                If itemStyle.DrawingItems.Contains(item) Then

                                    itemStyle.DrawingItems.Remove(item)

                                End If

                            Next

                            modifyItemStyle.DrawingItems.Add(item)

                        Next

                    End If

                Next

            End If

        End If

        confirmDialog.DiagramDrawingEditer.Draw()

    End Sub

    ''' <summary>
    ''' Base handling runs first. Cancelling keeps the OK from being accepted when nothing is
    ''' selected, or when the design is not "not applicable" but a selected unit has its 界壁_界床の有無_界壁
    ''' flag set.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        Dim selectedUnits() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)

        Dim confirmString As String = ""

        '１．住戸を選択しているかチェック

        If selectedUnits.Count = 0 Then

            MessageBox.Show("住戸が選択されていません。", _
                       Application.ProductName, _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Warning)

            e.Cancel = True

            Exit Sub

        End If

        '２．住戸の整合性をチェック

        Dim hasNotUnits As Boolean = False

        Dim unit As DiagramRoom

        For Each unit In selectedUnits

            ' With the not-applicable box checked, every unit is skipped, so no unit is rejected
            ' here.
            If Me._wallNotApplicableCheckBox.Checked Then Continue For

            If unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) Then

                MessageBox.Show("「該当なし」でない設計内容に、界壁のない住戸を割り当てようとしています。", _
                           Application.ProductName, _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Warning)

                e.Cancel = True

                Exit Sub

            End If

        Next


    End Sub

    '現在の画面表示を反映したグループデータを取得する
    Protected Overrides Function GetTemporaryGroup() As Group

        ' The group comes from a new DocumentUnitSoundWall built on _document, not from
        ' ActiveUnitDocument.
        Dim tempDocument As New DocumentUnitSoundWall(Me._document)

        Return tempDocument.Groups.Add

    End Function

    '各ランクのチェックボックスをチェック状態で使用不可、あるいは使用可能な状態にする
    Private Sub ReflectionRank()

        ' Layout is suspended while many Enabled and Checked values change, and resumed at the
        ' end.
        Me._workAreaPanel.SuspendLayout()

        Dim notApplicableCheck As Boolean = Me._wallNotApplicableCheckBox.Checked

        Me._wallRankGroupCheckBox.Enabled = Not notApplicableCheck


        Me._wallSpecGroupBox.Enabled = Not notApplicableCheck
        Me._wallIncidentalConditionGroupBox.Enabled = Not notApplicableCheck
        Me._wallCredentialCheckBox.Enabled = Not notApplicableCheck

        ' Unchecking the certificate raises its CheckedChanged, which calls this method again
        ' while in the not-applicable state.
        If notApplicableCheck Then _wallCredentialCheckBox.Checked = False

        If Not notApplicableCheck Then

            If Me._wallCredentialCheckBox.Checked Then

                Me._wallSpecCheckBox1.Enabled = False
                Me._wallSpecCheckBox2.Enabled = False
                Me._wallSpecCheckBox3.Enabled = False
                Me._wallSpecCheckBox4.Enabled = False

                Me._wallIncidentalConditionCheckBox1.Enabled = False
                Me._wallIncidentalConditionCheckBox2.Enabled = False
                Me._wallIncidentalConditionCheckBox3.Enabled = False

            Else

                Dim rank As Integer = 0

                If _wallRankGroupCheckBox.CheckedItem IsNot Nothing Then

                    rank = CType(_wallRankGroupCheckBox.CheckedItem.Tag, Integer)

                End If

                ' Example: rank 3 enables only structure box 2 and all three conditions. Rank 1
                ' enables box 4 and condition 3. Rank 0 disables them all, matching the StorePage
                ' thresholds.
                Me._wallSpecCheckBox1.Enabled = rank = 4
                Me._wallSpecCheckBox2.Enabled = rank = 3
                Me._wallSpecCheckBox3.Enabled = rank = 2
                Me._wallSpecCheckBox4.Enabled = rank = 1

                Me._wallIncidentalConditionCheckBox1.Enabled = rank >= 2
                Me._wallIncidentalConditionCheckBox2.Enabled = rank >= 2
                Me._wallIncidentalConditionCheckBox3.Enabled = rank >= 1

            End If

            '使用不可のチェックボックスのチェックを外す
            Dim ctl As Control

            ' Only direct child CheckBoxes of each group box are unchecked, so a disabled box
            ' never keeps a stale check.
            For Each ctl In Me._wallSpecGroupBox.Controls
                If Not ctl.Enabled AndAlso TypeOf ctl Is CheckBox Then
                    DirectCast(ctl, CheckBox).Checked = False
                End If
            Next


            For Each ctl In Me._wallIncidentalConditionGroupBox.Controls
                If Not ctl.Enabled AndAlso TypeOf ctl Is CheckBox Then
                    DirectCast(ctl, CheckBox).Checked = False
                End If
            Next

        End If

        ' Runs after the certificate state is final, so its label and textbox follow it.
        Me.RefreshEnableState()

        Me._workAreaPanel.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' The textbox is disabled but keeps its text when the certificate is unchecked; StorePage
    ''' ignores the text in that case.
    ''' </summary>
    Private Sub RefreshEnableState() '特記入力

        Me._wallCredentialLabel.Enabled = Me._wallCredentialCheckBox.Checked
        Me._wallCredentialTextBox.Enabled = Me._wallCredentialCheckBox.Checked

    End Sub

    ''' <summary>
    ''' Each checkbox handler in this class only reruns ReflectionRank, so all enable and uncheck
    ''' rules live in that one method.
    ''' </summary>
    Private Sub OnGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _specCheckGroupManager.CheckedChanged, _incidentalConditionCheckGroupManager.CheckedChanged

        Me.ReflectionRank()

    End Sub

    Private Sub OnRankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _wallRankGroupCheckBox.CheckedChanged

        Me.ReflectionRank()

    End Sub


    Private Sub OnNotApplicableCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _wallNotApplicableCheckBox.CheckedChanged

        Me.ReflectionRank()

    End Sub

    Private Sub _wallCredentialCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _wallCredentialCheckBox.CheckedChanged
        Me.ReflectionRank()
    End Sub

End Class
End Namespace
