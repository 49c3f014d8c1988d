' Edits the building's maintenance section of the active document through a not-applicable
' checkbox, a rank picked from three grouped checkboxes, rank-dependent item checkboxes and
' description fields. RefreshPage loads the section with SetData. ReflectionRank then shows and
' stacks only the block panels the current rank allows. StorePage clears the section and writes
' back only values that fit the chosen state, as "True" flags or the rank number. Changing the
' rank group or the not-applicable checkbox re-runs ReflectionRank, so the layout follows the
' user's choices.
Option Strict Off

Imports ZALLALOR.DisplayItems
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports System.Windows.Forms

Namespace ZALLALOR
Public Class BuildingMaintenance
	Inherits BuildingWorkPageFormBase

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        ' Points the base form at the maintenance section of the root's active document before the
        ' base initialisation below runs.
        ActiveBuildingDocument = _root.ActiveDocument.BuildingMaintenance

        _displayItemKey = WorkPageKeys.住棟_維持管理

        InitializeBuildingForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)

        InitializeTabIndex(_workAreaPanel)

        ' The tags tie each description control to a description item key and the panel to its
        ' group, so LoadDescription and SaveDescription can match controls to document values.
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.配置図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox5.Tag = DescriptionItemKeys.構造図
        _descriptionCheckBox6.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' The manager reports a single checked item. ReflectionRank and StorePage cast its Tag to
        ' Integer as the rank, and SetData finds a box by rank through FindTag, so these
        ' checkboxes carry their rank number in Tag.
        _rankCheckGroupManager = New CheckGroupManager
        _rankCheckGroupManager.AddItem(_rankCheckBox1)
        _rankCheckGroupManager.AddItem(_rankCheckBox2)
        _rankCheckGroupManager.AddItem(_rankCheckBox3)

        ' Applies the panel layout once so the form matches its initial state before any data is
        ' loaded.
        ReflectionRank()

        root.SetHelpTopic(Me, HelpTopicIDs.維持管理対策等級_共用配管_住棟)

    End Sub

    ''' <summary>
    ''' Only sets boxes to checked when the stored flag is True and never unchecks any. Each checked
    ''' change fires the handlers that re-run ReflectionRank.
    ''' </summary>
    Private Sub SetData()
		Dim section As DocumentBuildingMaintenance = _document.BuildingMaintenance

		' A stored not-applicable flag skips rank, items and description entirely, mirroring
		' StorePage, which writes nothing else in that case.
		If section.GetBoolValue(DocumentBuildingMaintenanceKeys.該当なし) = True Then
			_notApplicableCheckBox.Checked = True
		Else
			Dim rank As Integer = section.GetIntValue(DocumentBuildingMaintenanceKeys.等級)
			' If no checkbox carries a Tag equal to the stored rank, FindTag's result is Nothing
			' and no rank box is checked.
			Dim radioButton As CheckBox = _rankCheckGroupManager.FindTag(rank, True)
			If radioButton IsNot Nothing Then
				radioButton.Checked = True
			End If

			' Item flags exist only for ranks 2 and 3. For example, rank 2 loads these seven
			' flags, and rank 3 loads them plus the four in the nested block.
			If rank > 1 Then

                If section.GetBoolValue(DocumentBuildingMaintenanceKeys.共用配管_コンクリート内埋め込み配管) = True Then
                    _commonPipeCheckBox.Checked = True
                End If

                If section.GetBoolValue(DocumentBuildingMaintenanceKeys.地中埋設管_埋設管上のコンクリート打設) = True Then
                    _undergroundCheckBox.Checked = True
                End If

                If section.GetBoolValue(DocumentBuildingMaintenanceKeys.共用排水管_共用立管の掃除口) = True Then
                    _pipeCleaningCheckBox1.Checked = True
                End If

				If section.GetBoolValue(DocumentBuildingMaintenanceKeys.共用排水管_横主管の掃除口) = True Then
					_pipeCleaningCheckBox2.Checked = True
				End If

				If section.GetBoolValue(DocumentBuildingMaintenanceKeys.配管点検口_主要接合部等の点検措置) = True Then
					_inspectJointCheckBox.Checked = True
				End If

				If section.GetBoolValue(DocumentBuildingMaintenanceKeys.排水管の性状等_内面の仕様) = True Then
					_pipePropertyCheckBox1.Checked = True
				End If

				If section.GetBoolValue(DocumentBuildingMaintenanceKeys.排水管の性状等_設置状態) = True Then
					_pipePropertyCheckBox2.Checked = True
				End If

				If rank = 3 Then

                    If section.GetBoolValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_設置位置) = True Then
						_sidePipeCheckBox1.Checked = True
					End If

                    If section.GetBoolValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_到達経路) = True Then
						_sidePipeCheckBox2.Checked = True
					End If

                    If section.GetBoolValue(DocumentBuildingMaintenanceKeys.配管補修の措置_設置位置) = True Then
						_pipeRepairCheckBox1.Checked = True
					End If

                    If section.GetBoolValue(DocumentBuildingMaintenanceKeys.配管補修の措置_補修措置) = True Then
						_pipeRepairCheckBox2.Checked = True
					End If

				End If

				' Description fields are loaded only for rank above 1, matching when
				' ReflectionRank shows the description panel.
				LoadDescription(_descriptionPanel, _document.BuildingMaintenance)

			End If

		End If

		section = Nothing

	End Sub

    ''' <summary>
    ''' Returns the scroll to the top and reapplies the layout after the base reset.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Order matters here: data is loaded first, then the scroll is reset, the description panel is
    ''' connected, and the layout is recomputed from the loaded rank and not-applicable state.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        SetData()

        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

		ConnectDescription(_descriptionPanel)

        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Releases the description connection made in RefreshPage.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ReleaseDescription(_descriptionPanel)

    End Sub

    ''' <summary>
    ''' Clearing first keeps values from an earlier rank from surviving. Switching from rank 3 to 2,
    ''' for instance, drops the four rank-3 flags because they are not written again.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
        Dim data As DocumentBuildingMaintenance = _document.BuildingMaintenance

        data.Clear()

        If _notApplicableCheckBox.Checked = True Then
            data.SetValue(DocumentBuildingMaintenanceKeys.該当なし, "True")
        Else
            Dim rank As Integer = 0

            ' With no rank box checked, rank stays 0 and no rank value is stored.
            If Me._rankCheckGroupManager.CheckedItem IsNot Nothing Then
                rank = CType(Me._rankCheckGroupManager.CheckedItem.Tag, Integer)
            End If

			If rank > 0 Then
                data.SetValue(DocumentBuildingMaintenanceKeys.等級, rank.ToString())
			End If

			' Uses the same thresholds as SetData and ReflectionRank, so checkboxes in hidden
			' panels are not saved even if they are still checked.
			If rank > 1 Then
                If _commonPipeCheckBox.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.共用配管_コンクリート内埋め込み配管, "True")
                End If

                If _undergroundCheckBox.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.地中埋設管_埋設管上のコンクリート打設, "True")
                End If

                If _pipeCleaningCheckBox1.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.共用排水管_共用立管の掃除口, "True")
                End If

                If _pipeCleaningCheckBox2.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.共用排水管_横主管の掃除口, "True")
                End If

                If _inspectJointCheckBox.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.配管点検口_主要接合部等の点検措置, "True")
                End If

                If _pipePropertyCheckBox1.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.排水管の性状等_内面の仕様, "True")
                End If

                If _pipePropertyCheckBox2.Checked = True Then
                    data.SetValue(DocumentBuildingMaintenanceKeys.排水管の性状等_設置状態, "True")
                End If

				If rank = 3 Then

                    If _sidePipeCheckBox1.Checked = True Then
                        data.SetValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_設置位置, "True")
                    End If

                    If _sidePipeCheckBox2.Checked = True Then
                        data.SetValue(DocumentBuildingMaintenanceKeys.横主管の設置位置_到達経路, "True")
                    End If

                    If _pipeRepairCheckBox1.Checked = True Then
                        data.SetValue(DocumentBuildingMaintenanceKeys.配管補修の措置_設置位置, "True")
                    End If

                    If _pipeRepairCheckBox2.Checked = True Then
                        data.SetValue(DocumentBuildingMaintenanceKeys.配管補修の措置_補修措置, "True")
                    End If

                End If

                ' The description is saved only for rank above 1, where its panel is visible.
                SaveDescription(_descriptionPanel, _document.BuildingMaintenance)

            End If


        End If

        data = Nothing
    End Sub

    ''' <summary>
    ''' WithEvents is required for the Handles clause on the CheckedChanged handler below.
    ''' </summary>
    Private WithEvents _rankCheckGroupManager As CheckGroupManager = Nothing

    Private _lastRank As Integer = 0

    ''' <summary>
    ''' Picks the block panels for the current state, stacks them under the rank group box at full
    ''' width, and hides every other block panel.
    ''' </summary>
    Private Sub ReflectionRank()

        ' Layout is skipped entirely while the base reports a page reset in progress.
        If PageResetting = True Then
            Exit Sub
        End If

        Dim rank As Integer = 0
        If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
            rank = CType(_rankCheckGroupManager.CheckedItem.Tag, Integer)
        End If

		' The visible list is the main panel for rank 2, the main and rank-3 panels for rank 3,
		' and nothing when not applicable or rank is 0 or 1.
		Dim itemList As New List(Of Control)
		If _notApplicableCheckBox.Checked = False Then
			If rank > 1 Then
                itemList.Add(_blockMainPanel)
                If rank = 3 Then
                    itemList.Add(_blockRank3Panel)
                End If
            End If

            _descriptionPanel.Visible = If(rank > 1, True, False)
		Else
			_descriptionPanel.Visible = False
		End If
        _workAreaPanel.SuspendLayout()

        ' The scroll offset is saved so it can be restored after AutoScroll is turned off and the
        ' blocks are moved.
        Dim scrollOffset As Integer = _workAreaPanel.VerticalScroll.Value

        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()

        If _notApplicableCheckBox.Checked = True Then
            _rankGroupBox.Visible = False
        Else
            _rankGroupBox.Visible = True
        End If

        ' Stacking example: if the rank box bottom is 120 and every margin is 3, locationY starts
        ' at 123 and the first block sits at 126. With a height of 400, the next locationY is 529.
        Dim locationY As Integer = _rankGroupBox.Bottom + _rankGroupBox.Margin.Bottom

        For Each displayBlock As Control In itemList
            displayBlock.Visible = True

            displayBlock.Location = New Point(0, locationY + displayBlock.Margin.Top)
            displayBlock.Width = _workAreaPanel.ClientSize.Width
            locationY = displayBlock.Bottom + displayBlock.Margin.Bottom
        Next

        ' Any Panel whose name contains "_block" and is not in the list is hidden, so a new block
        ' panel must follow that naming to be managed here.
        For Each ctlItem As Control In _workAreaPanel.Controls

            If TypeOf ctlItem Is Panel AndAlso ctlItem.Name.IndexOf("_block") >= 0 Then

                If itemList.Contains(ctlItem) = False Then
                    ctlItem.Visible = False
                End If

            End If

        Next

        _workAreaPanel.AutoScroll = True
        ' Puts back the scroll position saved before the layout pass.
        _workAreaPanel.VerticalScroll.Value = scrollOffset

        _workAreaPanel.ResumeLayout(True)

		_lastRank = rank

	End Sub

	''' <summary>
	''' Any change of the checked rank re-lays out the page.
	''' </summary>
	Private Sub _rankCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _rankCheckGroupManager.CheckedChanged
		ReflectionRank()
	End Sub

	''' <summary>
	''' Toggling not-applicable hides or shows the rank box and blocks.
	''' </summary>
	Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
		ReflectionRank()
	End Sub

    Private Sub BuildingWorkPageFormBase_Load(sender As System.Object, e As EventArgs) Handles Me.Load
        ' CType throws InvalidCastException if the building container's form is not a
        ' BuildingContainer.
        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

End Class
End Namespace
