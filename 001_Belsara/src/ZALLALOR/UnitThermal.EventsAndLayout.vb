' Drives the thermal-insulation input page. It builds the default summary text from the checked
' options and decides which "_block" panels are shown, stacked top to bottom, and which inputs
' inside them are enabled. Checkbox and group-manager events go to RefreshEnableState, which first
' runs RefreshStatus for layout and then applies enable rules. A rank change goes through
' ReflectionRank, which rearranges the area checkboxes before that same refresh. The methods share
' the page-level values _maxRank, _selected_RC, _isOmitSpec, PageResetting and _pageInitializing,
' and they skip layout work while the page is resetting or initializing.
Option Strict On

Imports ZALLALOR.ZALLALORConstants

Imports Belsara.BooleanConsts
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR

    Partial Public Class UnitThermal
        Inherits UnitWorkPageFormBase

#Region "メンバー変数"
#End Region

#Region "ページ構築時処理"
        '既定の概要文字列の作成
        Protected Overrides Function CreateDefaultSummary() As String
            ' Rank comes from the Tag of the checked rank item and stays 0 when nothing is
            ' checked, so the rank is then left out. Each of the three-way groups adds "あり" when
            ' box 1 is checked, "なし" when box 2 or 3 is checked, and nothing otherwise. Example:
            ' rank 4, credential checked and vapour barrier box 2 checked gives "等級4", then "認定書等"
            ' and then "防湿層なし", joined by _summarySeparator.
            Dim rank As Integer
            Dim summary As String = ""
            rank = 0
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                rank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If
            If rank > 0 Then
                summary = "等級" & rank.ToString
            End If
            If _credentialCheckBox.Checked Then
                ' The length test puts the separator only between parts, so the text never starts
                ' with one.
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "認定書等"
            End If
            If _vapourBarrierCheckBox1.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "防湿層あり"
            ElseIf _vapourBarrierCheckBox2.Checked Or _vapourBarrierCheckBox3.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "防湿層なし"
            End If
            If _aeratedZoneCheckBox1.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "通気層あり"
            ElseIf _aeratedZoneCheckBox2.Checked Or _aeratedZoneCheckBox3.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "通気層なし"
            End If
            If _heatBridgeCheckBox1.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "補強あり"
            ElseIf _heatBridgeCheckBox2.Checked Or _heatBridgeCheckBox3.Checked Then
                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "補強なし"
            End If
            Return summary
        End Function

        'テンポラリグループの作成
        Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
            ' Wraps the page's _document in the thermal-insulation document view and returns a
            ' newly added group from it.
            Dim d As New Belsara.DocumentObjects.DocumentUnitThermalInsulation(_document)
            Return d.Groups.Add()
        End Function
#End Region

#Region "ページのリセット"
        'ページのリセット
        Public Overrides Sub ResetPage()
            ' Runs after the base reset so that block visibility and enable states are worked out
            ' from the state the reset leaves, then scrolls the work area back to the top.
            MyBase.ResetPage()
            RefreshEnableState()
            _workAreaPanel.VerticalScroll.Value = 0

        End Sub
#End Region

#Region "部品のイベント"
        'チェックボックスの状態変更処理
        Private Sub OnCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' RefreshEnableState already starts with RefreshStatus, so layout runs twice here; the
            ' second pass sees the checks that RefreshEnableState may have just cleared.
            RefreshEnableState()
            RefreshStatus()
        End Sub

        'ランクのグループチェックボックス変化時
        Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
            ' A rank change can hide area checkbox 8, so it goes through ReflectionRank instead of
            ' straight to RefreshEnableState.
            ReflectionRank()
        End Sub

        'チェックグループマネージャーの状態変更処理
        Private Sub OnCheckGroupManager_ChackedChanged(ByVal sender As System.Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _
        _areaCheckManager.CheckedChanged, _
        _standardCheckManager.CheckedChanged, _
        _credentialCheckGroupManager.CheckedChanged, _
        _newStandardCheckGroupManager.CheckedChanged, _
        _newStandardOtherCheckGroupManager.CheckedChanged, _
        _aeratedZoneCredentialCheckManager.CheckedChanged, _
        _vapourBarrierCredentialCheckManager.CheckedChanged, _
        _heatBridgeCredentialCheckManager.CheckedChanged

            ' Group-manager changes refresh the enable states, and that refresh also redoes the
            ' layout through RefreshStatus.
            RefreshEnableState()
        End Sub

        Private Sub workArea_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Moves keyboard focus onto the work area panel itself.
            _workAreaPanel.Focus()
        End Sub
#End Region

#Region "補助プロシージャ"

        '外部呼び出し
        ''' <summary>
        ''' 評価申請の種類から最大ランクを返します
        ''' </summary>
        ''' <param name="timing">評価申請の種類</param>
        Public Function GetMaxRank(ByVal timing As TimingOfApplicationKeys) As Integer
            ' Maps the numeric value of the timing key: below 3 gives 4, 3 or 4 gives 5, and 5 or
            ' more gives 7. Example: a key whose value is 4 fails "< 3", matches "< 5" and returns
            ' 5.
            Select Case CInt(timing)
                Case Is < 3 : Return 4
                Case Is < 5 : Return 5
                Case Else : Return 7
            End Select
        End Function
        'ランクの反映
        Private Sub ReflectionRank()
            ' The area is refreshed first so that a hidden and unchecked area 8 is already in
            ' place before the states are worked out.
            If PageResetting Then Exit Sub
            '例題地域の反映
            RefreshArea()
            'ページの状態の反映
            RefreshEnableState()
        End Sub
        '例題地域の表示の反映
        Private Sub RefreshArea()
            ' Lays out _areaCheckBox1 to _areaCheckBox8 left to right, labels each with its index
            ' and sets the visibility of box 8. Rank is 0 when none is checked.
            Dim selectedRank As Integer = 0
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                selectedRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If

            Dim prevcontrol As Control = Nothing
            For index As Integer = 1 To 8
                Dim name = "_areaCheckBox" & index.ToString
                Dim c As Control = GetControlByName(name)
                If c IsNot Nothing AndAlso TypeOf c Is CheckBox Then
                    ' The first checkbox found keeps its location, and each later one sits on the
                    ' same Top just right of the previous one, margins included. Example: previous
                    ' Right 100 with right margin 3 and this box's left margin 3 gives X = 106. A
                    ' name that isn't found is skipped, and the next box follows the last one
                    ' found.
                    c.Text = index.ToString
                    If prevcontrol IsNot Nothing Then
                        c.Location = New Point(prevcontrol.Right + prevcontrol.Margin.Right + c.Margin.Left, prevcontrol.Top)
                    End If
                    prevcontrol = c
                End If
            Next

            '最高ランク=７の場合は対応地域の８チェックボックスを表示しない
            If _maxRank >= 7 AndAlso (selectedRank = 2 Or selectedRank = 3 Or selectedRank = 7) Then
                _areaCheckBox8.Visible = False
                _areaCheckBox8.Checked = False
            Else
                _areaCheckBox8.Visible = True
            End If
        End Sub
        Private Sub RefreshStatus()
            ' Collects the block panels to show in vCtrlList, in display order, and jumps to the
            ' common exit at the first missing prerequisite. It then clears hidden blocks, stacks
            ' the listed panels and hides every other block panel.
            If PageResetting OrElse _pageInitializing Then Exit Sub
            Dim selectedArea As ThermalAreaTypeKeys
            '表示ブロックをリスト保持
            Dim vCtrlList As New List(Of Control)

            '選択中のランクを取得
            Dim selectedRank As Integer = 0
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                selectedRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If
            '選択中の３地域を取得 (null)
            selectedArea = ThermalAreaTypeKeys.None
            If _areaCheckManager.CheckedItem IsNot Nothing Then
                selectedArea = CType(_areaCheckManager.CheckedItem.Tag, ThermalAreaTypeKeys)
            End If
            'ランクチェックＯＮ
            vCtrlList.Add(_blockCredentialPanel)

            '認定を持っている
            If _credentialMethodCheckBox2.Checked Then
                _licenseTitleLabel.Visible = True
                _licenseCheckBox.Visible = True
                ' The credential panel's height ends just below its last visible control: the
                ' license checkbox when method 2 is checked, and otherwise the credential number
                ' text box.
                _blockCredentialPanel.Size = New Size(_blockCredentialPanel.Width, _licenseCheckBox.Bottom + _licenseCheckBox.Margin.Bottom)
            Else
                _licenseTitleLabel.Visible = False
                _licenseCheckBox.Visible = False
                _blockCredentialPanel.Size = New Size(_blockCredentialPanel.Width, _credentialNumberTextBox.Bottom + _credentialNumberTextBox.Margin.Bottom)
            End If

            '認定なし
            If _credentialCheckBox.Checked = False AndAlso _credentialPartCheckBox.Checked = False Then
                ' With neither credential option checked, the method choices, the license and the
                ' number are cleared so no stale credential data stays behind.
                _credentialMethodCheckBox1.Checked = False
                _credentialMethodCheckBox2.Checked = False
                _credentialMethodCheckBox3.Checked = False
                _licenseCheckBox.Checked = False
                _credentialNumberTextBox.Text = ""
            End If

            '認定チェックＯＮ
            vCtrlList.Add(_blockRankPanel)
            'ランクチェックＯＮ
            If _rankGroupCheckBox.CheckedItem Is Nothing Then
                ' Without a rank, only the credential and rank blocks are shown.
                GoTo ExitOfRefleshState
            End If
            '地域チェックＯＮ
            vCtrlList.Add(_blockAreaPanel)
            '地域チェックＯＮ
            If _areaCheckManager.CheckedItem Is Nothing Then
                ' Without an area, the area block is the last block shown.
                GoTo ExitOfRefleshState
            End If
            '3号緩和三種認定を持っている
            If _credentialMethodCheckBox1.Checked Or (_credentialMethodCheckBox2.Checked And _licenseCheckBox.Checked And _credentialCheckBox.Checked And _credentialPartCheckBox.Checked = False) Then
                ' Credential method 1, or method 2 with the license and full credential checked
                ' and the partial credential unchecked, ends the layout after the area block.
                GoTo ExitOfRefleshState
            End If

            'ランクチェックＯＮ(ランク２以上)
            If selectedRank > 1 Then
                '認定なし
                If _credentialCheckBox.Checked = False Then
                    '新基準のチェックＯＮ
                    vCtrlList.Add(_blockNewStandardPanel)
                    ' AndAlso binds tighter than OrElse, so this means rank 4, or rank 5 with
                    ' _isOmitSpec. Example: rank 5 with _isOmitSpec False hides option 3 and uses
                    ' the fixed height 60 instead of 85.
                    If selectedRank = 4 OrElse _isOmitSpec AndAlso selectedRank = 5 Then
                        _newStandardCheckBox3.Visible = True
                        _blockNewStandardPanel.Size = New Size(_blockNewStandardPanel.Width, 85)
                    Else
                        _newStandardCheckBox3.Visible = False
                        _blockNewStandardPanel.Size = New Size(_blockNewStandardPanel.Width, 60)
                    End If
                    '基準に適合するのチェックＯＮ
                    If _newStandardCheckBox1.Checked Then
                        '新基準１のチェックＯＮ
                        vCtrlList.Add(_blockNewStandard1stPanel)
                        _blockNewStandard1stGroupBox.Text = "性能基準"
                    ElseIf _newStandardCheckBox3.Checked And selectedRank = 4 And Not _isOmitSpec Then
                        '告示１３７８号に適合する
                        If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                            ' For the construction type tested here, the match-condition box is
                            ' shown and the heat-through box sits 10 below it; otherwise the
                            ' heat-through box moves up into its place. The second group box is
                            ' then placed 10 below the heat-through box.
                            _matchConditinGroupBox.Visible = True
                            _heatThroughBodyGroupBox.Top = _matchConditinGroupBox.Bottom + 10
                        Else
                            _matchConditinGroupBox.Visible = False
                            _heatThroughBodyGroupBox.Top = _matchConditinGroupBox.Top
                        End If
                        _blockNewStandard2ndGroupBox.Top = _heatThroughBodyGroupBox.Bottom + 10
                        '新基準２のチェックＯＮ
                        vCtrlList.Add(_blockNewStandard2ndPanel)
                    End If

                    '基準に適合するまたは基準に適合するするのチェックＯＮ
                    If _newStandardCheckBox1.Checked OrElse _newStandardCheckBox2.Checked Then
                        ' Ranks 4 to 7 show the UA and ηA display inputs, with the ηA checkbox
                        ' placed under _showUACheckBox. Ranks 2 and 3 hide them and move the ηA
                        ' checkbox directly under the UA checkbox. The group box height follows
                        ' the last visible control plus 8.
                        If selectedRank = 4 OrElse selectedRank = 5 OrElse selectedRank = 6 OrElse selectedRank = 7 Then
                            _showUACheckBox.Visible = True
                            _newStandardUATextBox.Visible = True
                            _uaLabel.Visible = True
                            _showηACheckBox.Visible = True
                            _newStandardηATextBox.Visible = True
                            _newStandardηACheckBox.Location = New Point(_newStandardUACheckBox.Left, _showUACheckBox.Bottom + _showUACheckBox.Margin.Bottom + _newStandardηACheckBox.Margin.Top)
                            _blockNewStandard1stGroupBox.Size = New Size(_blockNewStandard1stGroupBox.Width, _showηACheckBox.Bottom + _showηACheckBox.Margin.Bottom + 8)
                        Else
                            _showUACheckBox.Visible = False
                            _newStandardUATextBox.Visible = False
                            _uaLabel.Visible = False
                            _showηACheckBox.Visible = False
                            _newStandardηATextBox.Visible = False
                            _newStandardηACheckBox.Location = New Point(_newStandardUACheckBox.Left, _newStandardUACheckBox.Bottom + _newStandardUACheckBox.Margin.Bottom + _newStandardηACheckBox.Margin.Top)
                            _blockNewStandard1stGroupBox.Size = New Size(_blockNewStandard1stGroupBox.Width, _newStandardηACheckBox.Bottom + _newStandardηACheckBox.Margin.Bottom + 8)
                        End If
                    End If
                    ' UA is allowed only for area values 1 to 7, and ηA only for 5 to 8. A
                    ' disabled box is also unchecked, so no hidden choice stays checked.
                    _newStandardUACheckBox.Enabled = (CInt(selectedArea) >= 1 And CInt(selectedArea) <= 7)
                    If _newStandardUACheckBox.Enabled = False Then
                        _newStandardUACheckBox.Checked = False
                    End If
                    Dim ηAEnable As Boolean = (CInt(selectedArea) >= 5 And CInt(selectedArea) <= 8)
                    ' Example: with _maxRank 7 and rank 2, area 6 disables ηA while area 8 keeps
                    ' it enabled.
                    If Me._maxRank >= 7 AndAlso selectedRank = 2 AndAlso (CInt(selectedArea) >= 5 And CInt(selectedArea) <= 7) Then
                        ηAEnable = False
                    End If
                    _newStandardηACheckBox.Enabled = ηAEnable
                    If _newStandardηACheckBox.Enabled = False Then
                        _newStandardηACheckBox.Checked = False
                    End If
                    _blockNewStandard2ndGroupBox.Visible = True
                    ' The second panel is resized to end at the bottom of its group box.
                    _blockNewStandard2ndPanel.Size = New Size(_blockNewStandard2ndPanel.Width, _blockNewStandard2ndGroupBox.Bottom)
                End If
                'チェック部分認定 あり なし 
                '部分認定なし では断熱工法/仕様部分の表示を行う
                vCtrlList.Add(_blockCondensationPanel)

                '断熱材が繊維系の場合
                If _fiberHeatInsulatorCheckBox.Checked Then
                    vCtrlList.Add(_blockVapourBarrierPanel)
                End If

                'ランクチェックＯＮ(ランク4-7)
                If selectedRank = 4 OrElse selectedRank = 5 OrElse selectedRank = 6 OrElse selectedRank = 7 Then
                    vCtrlList.Add(_blockAeratedZonePanel)
                End If

                '構造チェック
                If _selected_RC And selectedRank >= 3 Then
                    ' The heat-insulator option is unchecked whenever its block is not shown.
                    vCtrlList.Add(_blockHeatInsulatorPanel)
                Else
                    _heatInsulatorCheckBox.Checked = False
                End If

                '構造チェック
                If _selected_RC And (selectedRank = 7 Or selectedRank = 6 Or selectedRank = 5 Or selectedRank = 4 Or selectedRank = 3 Or selectedRank = 2) Then
                    ' The heat-bridge block needs _selected_RC; since this branch is already
                    ' limited to rank 2 or more, the rank test only excludes values above 7.
                    vCtrlList.Add(_blockHeatBridgePanel)
                End If

            End If
ExitOfRefleshState:
            ' The inputs of a hidden vapour barrier, aerated zone or reinforcement block are
            ' cleared on every path, so the summary reports only choices of blocks that are shown.
            If vCtrlList.Contains(_blockVapourBarrierPanel) = False Then
                _vapourBarrierCheckBox1.Checked = False
                _vapourBarrierCheckBox2.Checked = False
                _vapourBarrierCheckBox3.Checked = False
                _vapourBarrierTextBox.Text = ""
            End If
            If vCtrlList.Contains(_blockAeratedZonePanel) = False Then
                _aeratedZoneCheckBox1.Checked = False
                _aeratedZoneCheckBox2.Checked = False
                _aeratedZoneCheckBox3.Checked = False
                _aeratedZoneTextBox.Text = ""
            End If
            If vCtrlList.Contains(_blockHeatBridgePanel) = False Then
                _heatBridgeCheckBox1.Checked = False
                _heatBridgeCheckBox2.Checked = False
                _heatBridgeCheckBox3.Checked = False
                _heatBridgeTextBox.Text = ""
            End If
            ' Block panels are stacked from y = 0. Each one spans the work area's width and the
            ' next starts at its Bottom. Example: heights 100 and 50 put the panels at 0 and 100
            ' and make the work area 160 high, including the 10 of spacing at the end.
            Me.SuspendLayout()
            'ブロックパネル位置決定
            _workAreaPanel.Refresh()
            Dim y As Integer = 0
            For Each c As Control In vCtrlList
                c.Visible = True
                c.Location = New Point(0, y)
                c.Width = _workAreaPanel.Width
                y = c.Bottom
            Next
            _workAreaPanel.Size = New Size(_workAreaPanel.Width, y + 10)
            ' Only direct children of the work area that are Panels with "_block" in their name
            ' and aren't listed are hidden; other controls are left alone.
            For Each c As Control In _workAreaPanel.Controls
                If TypeOf c Is Panel AndAlso c.Name.IndexOf("_block") >= 0 Then
                    If vCtrlList.Contains(c) = False Then
                        c.Visible = False
                    End If
                End If
            Next
            Me.ResumeLayout(True)
            ' Tab order is rebuilt after visibility changes, so hidden controls don't keep their
            ' old positions in it.
            Me.InitializeTabIndex(Me)
        End Sub

        ''' <summary>
        ''' Layout comes first, and then the enable rules. The credential methods are enabled when
        ''' either credential option is checked, and the number box is enabled once a method is
        ''' chosen.
        ''' </summary>
        Private Sub RefreshEnableState()
            RefreshStatus()
            _credentialCheckGroupManager.SetEnabled(_credentialCheckBox.Checked Or _credentialPartCheckBox.Checked)

            _credentialNumberTextBox.Enabled = _credentialCheckGroupManager.CheckedItem IsNot Nothing

            Dim selectedArea As ThermalAreaTypeKeys
            Dim selectedRank As Integer = 0
            Dim tempBool As Boolean

            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                selectedRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If
            '選択中の３地域を取得 (null)
            selectedArea = ThermalAreaTypeKeys.None
            If _areaCheckManager.CheckedItem IsNot Nothing Then
                selectedArea = CType(_areaCheckManager.CheckedItem.Tag, ThermalAreaTypeKeys)
            End If

            ' New-standard options 1 and 2 need an area and are unchecked while none is selected.
            If selectedArea <> ThermalAreaTypeKeys.None Then
                _newStandardCheckBox1.Enabled = True
                _newStandardCheckBox2.Enabled = True
            Else
                _newStandardCheckBox1.Enabled = False
                _newStandardCheckBox1.Checked = False
                _newStandardCheckBox2.Enabled = False
                _newStandardCheckBox2.Checked = False
            End If
            _newStandardCheckBox3.Enabled = True

            ' In each of the three groups, boxes 4 and 5 are enabled only with box 3, and the text
            ' box also needs box 4 or 5.
            _vapourBarrierCheckBox4.Enabled = _vapourBarrierCheckBox3.Checked
            _vapourBarrierCheckBox5.Enabled = _vapourBarrierCheckBox3.Checked
            _vapourBarrierTextBox.Enabled = _vapourBarrierCheckBox3.Checked AndAlso (_vapourBarrierCheckBox4.Checked OrElse _vapourBarrierCheckBox5.Checked)

            _aeratedZoneTextBox.Enabled = _aeratedZoneCheckBox3.Checked
            _aeratedZoneCheckBox4.Enabled = _aeratedZoneCheckBox3.Checked
            _aeratedZoneCheckBox5.Enabled = _aeratedZoneCheckBox3.Checked
            _aeratedZoneTextBox.Enabled = _aeratedZoneCheckBox3.Checked AndAlso (_aeratedZoneCheckBox4.Checked OrElse _aeratedZoneCheckBox5.Checked)

            _heatBridgeCheckBox4.Enabled = _heatBridgeCheckBox3.Checked
            _heatBridgeCheckBox5.Enabled = _heatBridgeCheckBox3.Checked
            _heatBridgeTextBox.Enabled = _heatBridgeCheckBox3.Checked AndAlso (_heatBridgeCheckBox4.Checked OrElse _heatBridgeCheckBox5.Checked)

            'UAのチェックが有効な時は入力を有効化する
            If _newStandardUACheckBox.Checked AndAlso selectedRank = _maxRank Then
                _showUACheckBox.Enabled = True
                _newStandardUATextBox.Enabled = _showUACheckBox.Checked
                If _showUACheckBox.Checked = False Then
                    _newStandardUATextBox.Text = ""
                End If
            Else
                _showUACheckBox.Checked = False
                _showUACheckBox.Enabled = False
                _newStandardUATextBox.Enabled = False
                _newStandardUATextBox.Text = ""
            End If
            _uaLabel.Enabled = _newStandardUATextBox.Enabled
            ' The ηA display normally follows the same rank-equals-maximum rule. With _maxRank 7
            ' or more and area 新基準地域8, rank 7 turns it off and rank 6 turns it on. Example:
            ' _maxRank 7, area 8 and rank 6 enable it even though 6 is below the maximum.
            tempBool = selectedRank = _maxRank
            '任意の地域だけηACheckBoxを表示したくない時に使える特殊条件
            If Me._maxRank >= 7 AndAlso selectedArea = ThermalAreaTypeKeys.新基準地域8 Then
                If selectedRank = 7 Then
                    tempBool = False
                ElseIf selectedRank = 6 Then
                    tempBool = True
                End If
            End If
            If _newStandardηACheckBox.Checked AndAlso tempBool Then
                _showηACheckBox.Enabled = True
                _newStandardηATextBox.Enabled = _showηACheckBox.Checked
                If _showηACheckBox.Checked = False Then
                    _newStandardηATextBox.Text = ""
                End If
            Else
                _showηACheckBox.Checked = False
                _showηACheckBox.Enabled = False
                _newStandardηATextBox.Enabled = False
                _newStandardηATextBox.Text = ""
            End If
        End Sub

        ''「省令省エネ地域区分確認図」を表示する
        Private Sub _referZoneAreaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _referZoneAreaButton.Click
            ' On OK, the returned zone key's integer picks "_areaCheckBox" plus that number and
            ' checks it; a number with no matching checkbox changes nothing. The dialog is
            ' disposed on both paths.
            Dim dlg As New UnitThermal_EneSaveRegDialog(_root)
            Dim result As Windows.Forms.DialogResult
            Dim selectedZone As EnergySavingRegionType.Keys
            result = dlg.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                '対応地域の選択
                selectedZone = dlg.GetKey
                Dim selectedRank As Integer = 0
                'ランクチェックＯＮ
                If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                    selectedRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
                End If

                Dim areaName As String = "_areaCheckBox" & CInt(selectedZone).ToString
                Dim c As Control = GetControlByName(areaName)
                If c IsNot Nothing AndAlso TypeOf c Is CheckBox Then
                    CType(c, CheckBox).Checked = True
                End If
            End If
            dlg.Dispose()
        End Sub
#End Region

    End Class
End Namespace
