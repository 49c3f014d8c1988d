' Rebuilds and enables the controls on a wooden-building deterioration work page according to the
' selected rank and the credential settings. ReflectionRank picks which "_block" panels to show,
' refills the outer-wall pillar choices, then stacks those panels under the rank group box;
' RefreshEnableState then enables or disables dependent controls. The event handlers route every
' relevant check change into one or both methods, and the rank and credential handlers always
' rebuild before refreshing, so enabled states apply to the newly created pillar items. Load wires
' the page to its building container form.
Option Strict On
Imports Belsara.UserControlObjects
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Namespace ZALLALOR
Partial Public Class BuildingDeteriorationWooden
    Inherits BuildingWorkPageFormBase

    '■ランク
    Private Sub ReflectionRank()
        Dim _firstYAxis As Integer '次に追加すべきコントロールのY軸座標
        Dim _scrollValue As Integer 'スクロールの位置を保存するための変数
        ' Stays 0 when no rank is checked; the checked item's Tag must convert to Integer, or CInt
        ' throws.
        Dim _checkedRadio As Integer = 0
        If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
            _checkedRadio = CInt(_rankCheckGroupManager.CheckedItem.Tag)
        End If
        Dim _showControlList As New List(Of Control)

        ' A CheckedItem of Nothing also counts as "not method 3". In this branch only
        ' _blockMainPanel3 is shown, and only for rank above 1; for rank 0 or 1 the list stays
        ' empty, so the loop further down hides every block panel.
        If _credentialCheckBox.Checked AndAlso Not (_credentialCheckGroupManager.CheckedItem Is _credentialMethodCheckBox3) Then
            If _checkedRadio > 1 Then
                _showControlList.Add(_blockMainPanel3)
            End If
        Else
            ' Outside the credential branch, rank 1 shows only _blockMainPanel5 and rank 0 matches
            ' no case, so every block panel is hidden.
            Select Case _checkedRadio
                Case Is > 1
                    Dim _item As CheckBox
                    _outerWallPillarGroupCheckBox.Exclusive = False
                    ' Old pillar items are dropped from _inputControls before Clear, so repeated
                    ' rank changes don't leave removed checkboxes in that list.
                    For Each _item In _outerWallPillarGroupCheckBox.Items
                        If _inputControls.Contains(_item) Then
                            _inputControls.Remove(_item)
                        End If
                    Next
                    _outerWallPillarGroupCheckBox.Clear()
                    ' Four pillar types are always added and two more only for rank 2, so rank 2
                    ' gives six items and rank 3 or above gives four. Each new item is registered
                    ' in _inputControls.
                    Dim _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等薬剤処理).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等薬剤処理))
                    _inputControls.Add(_temp)
                    _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径13_5cm).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径13_5cm))
                    _inputControls.Add(_temp)
                    If _checkedRadio = 2 Then
                        _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径12cm).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径12cm))
                        _inputControls.Add(_temp)
                    End If
                    _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1小径12cm以上).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1小径12cm以上))
                    _inputControls.Add(_temp)
                    If _checkedRadio = 2 Then
                        _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1))
                        _inputControls.Add(_temp)
                    End If
                    _temp = _outerWallPillarGroupCheckBox.AddItem(FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.耐久性区分D1のうちヒノキ等の高耐久樹種).Text, FixedDatas.BuildingDeteriorationWoodenPillarTypes(BuildingDeteriorationWoodenPillarTypeKeys.耐久性区分D1のうちヒノキ等の高耐久樹種))
                    _inputControls.Add(_temp)
                    _outerWallPillarGroupCheckBox.Refresh()
                    ' Rank 2 alone shows the third foundation box, the second plywood box and the
                    ' non-outer-wall structure option; ranks 2 and 3 also show the K3 and "other"
                    ' outer-wall options.
                    If _checkedRadio = 2 Then
                        _foundationCheckBox3.Visible = True
                        _plywoodCheckBox2.Visible = True
                    Else
                        _foundationCheckBox3.Visible = False
                        _plywoodCheckBox2.Visible = False
                    End If
                    If _checkedRadio = 2 Then
                        _nonOuterWallStructureCheckBox.Visible = True
                    Else
                        _nonOuterWallStructureCheckBox.Visible = False
                    End If

                    If _checkedRadio = 2 OrElse _checkedRadio = 3 Then
                        _outerWallK3CheckBox.Visible = True
                        _outerWallOtherCheckBox.Visible = True
                    Else
                        _outerWallK3CheckBox.Visible = False
                        _outerWallOtherCheckBox.Visible = False
                    End If
                    ' The group box height ends just below its lowest visible control: the "other"
                    ' checkbox for ranks 2 and 3, otherwise the plywood group box, plus its bottom
                    ' margin and 8 pixels. Panel 1.5 is then sized to the group box, because the
                    ' stacking loop below reads each panel's Bottom.
                    If _checkedRadio = 2 OrElse _checkedRadio = 3 Then
                        _outerWallStructureGroupBox.Size = New Size(_outerWallStructureGroupBox.Width, _outerWallOtherCheckBox.Bottom + _outerWallOtherCheckBox.Margin.Bottom + 8)
                    Else
                        _outerWallStructureGroupBox.Size = New Size(_outerWallStructureGroupBox.Width, _plywoodGroupBox.Bottom + _plywoodGroupBox.Margin.Bottom + 8)
                    End If
                    _blockMainPanel1point5.Size = New Size(_blockMainPanel1point5.Width, _outerWallStructureGroupBox.Bottom + 1)
                    _showControlList.Add(_blockMainPanel1point5)
                    _showControlList.Add(_blockMainPanel2)
                    _showControlList.Add(_blockMainPanel3)
                    _showControlList.Add(_blockMainPanel4)
                    _showControlList.Add(_blockMainPanel5)
                Case 1
                    _showControlList.Add(_blockMainPanel5)
            End Select
        End If
        ' The scroll position is saved before AutoScroll is switched off and written back only
        ' after it is switched on again.
        _workAreaPanel.SuspendLayout()
        _scrollValue = _workAreaPanel.VerticalScroll.Value
        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()
        ' Panels are stacked at x = 0 in list order. For example, with the rank box Bottom at 100,
        ' its bottom margin 3 and a panel top margin 3, the first panel goes at y = 106, and the
        ' next starts from that panel's Bottom plus its bottom margin.
        _firstYAxis = _rankGroupBox.Bottom + _rankGroupBox.Margin.Bottom
        For Each _showControl As Control In _showControlList
            _showControl.Visible = True
            _showControl.Location = New Point(0, _firstYAxis + _showControl.Margin.Top)
            _firstYAxis = _showControl.Bottom + _showControl.Margin.Bottom
        Next
        ' Only Panels whose Name contains "_block" are hidden here, so other work-area controls
        ' keep their own visibility.
        For Each _control As Control In _workAreaPanel.Controls
            If TypeOf _control Is Panel AndAlso _control.Name.IndexOf("_block") >= 0 Then
                'あらかじめこのクラスで表示非表示管理するパネルしか操作してはいけない
                If Not _showControlList.Contains(_control) Then
                    _control.Visible = False
                End If
            End If
        Next
        _workAreaPanel.AutoScroll = True
        _workAreaPanel.VerticalScroll.Value = _scrollValue
        _workAreaPanel.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Rebuild first, so RefreshEnableState sets the enabled state of the newly added pillar items.
    ''' </summary>
    Private Sub _rankCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _rankCheckGroupManager.CheckedChanged
        ReflectionRank()
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' The description panel is connected only when the clicked tab page is this form.
    ''' </summary>
    Private Sub _mainDeteriorationForm_TabPageClicked(ByVal selectedDetailForm As ZALLALOR.WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
        If selectedDetailForm Is Me Then
            ConnectDescription(_descriptionPanel)
        End If

    End Sub
    ''' <summary>
    ''' Every dependent control is recalculated from the current check states each time, so it can
    ''' be called after any change in any order.
    ''' </summary>
    Private Sub RefreshEnableState()
        Dim _vadility As Boolean
        _vadility = _credentialCheckBox.Checked
        _credentialMethodCheckBox1.Enabled = _vadility
        _credentialMethodCheckBox2.Enabled = _vadility
        _credentialMethodCheckBox3.Enabled = _vadility

        _credentialMethodLabel.Enabled = _vadility
        _credentialNumberLabel.Enabled = _vadility
        _credentialNumberTextBox.Enabled = _vadility

        Dim _outerWallCheckBox As CheckBox = Nothing
        ' When _rankCheckBox2 is checked, the non-outer-wall structure option is the one that
        ' enables the pillar, foundation and plywood controls; otherwise it is the outer-wall
        ' structure option. Any other checked item, or none, disables all three.
        If _rankCheckBox2.Checked Then
            _outerWallCheckBox = _nonOuterWallStructureCheckBox
        Else
            _outerWallCheckBox = _outerWallStructureCheckBox
        End If
        _outerWallPillarGroupCheckBox.Enabled = _outerWallCheckGroupManager.CheckedItem Is _outerWallCheckBox
        _foundationGroupBox.Enabled = (_outerWallCheckGroupManager.CheckedItem Is _outerWallCheckBox)
        _plywoodGroupBox.Enabled = (_outerWallCheckGroupManager.CheckedItem Is _outerWallCheckBox)

        _underFloorVentilationDetailCheckBox1.Enabled = _underFloorVentilationCheckBox.Checked
        _underFloorVentilationDetailCheckBox2.Enabled = _underFloorVentilationCheckBox.Checked
        _underFloorVentilationDetailCheckBox3.Enabled = _underFloorVentilationCheckBox.Checked

        _termiteRepellingDetailCheckBox1.Enabled = _termiteRepellingCheckBox1.Checked
        _termiteRepellingDetailCheckBox2.Enabled = _termiteRepellingCheckBox1.Checked
        _termiteRepellingDetailCheckBox3.Enabled = _termiteRepellingCheckBox1.Checked
        ' Clearing the detail checks keeps disabled termite details from keeping a checked state.
        If _termiteRepellingCheckBox1.Checked = False Then
            _termiteRepellingDetailCheckBox1.Checked = False
            _termiteRepellingDetailCheckBox2.Checked = False
            _termiteRepellingDetailCheckBox3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Both the credential checkbox and its method group feed the first branch of ReflectionRank,
    ''' so either change rebuilds the layout.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged, _credentialCheckGroupManager.CheckedChanged
        ReflectionRank()
        RefreshEnableState()
    End Sub

    Private Sub _underFloorVentilationCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underFloorVentilationCheckBox.CheckedChanged
        RefreshEnableState()
    End Sub

    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CType throws if the 住棟 container's form is not a BuildingContainer; the handler is
        ' attached on each Load.
        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub
    ''' <summary>
    ''' Outer-wall changes only affect enabled states; the layout depends on rank and credential
    ''' alone.
    ''' </summary>
    Private Sub _outerWallCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _outerWallCheckGroupManager.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' RefreshEnableState reads _termiteRepellingCheckBox1 and clears the details when it is
    ''' unchecked.
    ''' </summary>
    Private Sub _termiteRepellingCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _termiteRepellingCheckGroupManager.CheckedChanged
        RefreshEnableState()
    End Sub

End Class
End Namespace
