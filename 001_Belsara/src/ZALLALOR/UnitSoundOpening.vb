' Edits, for each of four compass directions, an exterior-wall opening entry: a not-applicable
' flag, a rank of 1 to 3, grade-specific A4706 and JIS checkboxes, and an optional credential
' text. SetData copies a DocumentUnitSoundOpening's integer-keyed values into controls found by
' composed names, and StorePage writes them back. ReflectionRank and RefreshEnableStete enforce
' which controls may be enabled or checked. Check events on the not-applicable, rank and
' credential controls rerun those rules, so loading one value can uncheck dependent boxes. On
' group confirmation, the directions this form marks not applicable are compared with the
' light-environment document's per-direction opening ratios, and the user may cancel on a
' mismatch.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class UnitSoundOpening
    Inherits UnitWorkPageFormBase

    Sub New()
        MyBase.New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' このコントロールの作成時に初期化関数の InitializeComponent の呼び出しを 
        ' 追加します。
        ActiveUnitDocument = _root.ActiveDocument.UnitSoundOpening
        ' The key selects this page's display item; its Note text from FixedDatas is passed with
        ' the work panel to InitializeUnitForm.
        _displayItemKey = WorkPageKeys.住戸_音_外壁開口部
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)

        ' Tags tie the description panel and each of its checkboxes and text boxes to a
        ' description key; LoadDescription and SaveDescription are given this panel.
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.建具表
        _descriptionCheckBox4.Tag = DescriptionItemKeys.試験成績書
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' Wired here instead of by Handles. Toggling any not-applicable box reruns ReflectionRank,
        ' including when SetData checks one while loading.
        AddHandler _eastNotApplicableCheckBox.CheckedChanged, AddressOf OnNotApplicableCheckBox_CheckedChanged
        AddHandler _westNotApplicableCheckBox.CheckedChanged, AddressOf OnNotApplicableCheckBox_CheckedChanged
        AddHandler _southNotApplicableCheckBox.CheckedChanged, AddressOf OnNotApplicableCheckBox_CheckedChanged
        AddHandler _northNotApplicableCheckBox.CheckedChanged, AddressOf OnNotApplicableCheckBox_CheckedChanged

        ' Each direction's two A4706 and two JIS checkboxes are registered with one
        ' CheckGroupManager for that direction.
        _northCheckGroupManager = New CheckGroupManager
        _northCheckGroupManager.AddItem(_northA4706CheckBox1)
        _northCheckGroupManager.AddItem(_northA4706CheckBox2)
        _northCheckGroupManager.AddItem(_northJISCheckBox1)
        _northCheckGroupManager.AddItem(_northJISCheckBox2)

        _eastCheckGroupManager = New CheckGroupManager
        _eastCheckGroupManager.AddItem(_eastA4706CheckBox1)
        _eastCheckGroupManager.AddItem(_eastA4706CheckBox2)
        _eastCheckGroupManager.AddItem(_eastJISCheckBox1)
        _eastCheckGroupManager.AddItem(_eastJISCheckBox2)

        _southCheckGroupManager = New CheckGroupManager
        _southCheckGroupManager.AddItem(_southA4706CheckBox1)
        _southCheckGroupManager.AddItem(_southA4706CheckBox2)
        _southCheckGroupManager.AddItem(_southJISCheckBox1)
        _southCheckGroupManager.AddItem(_southJISCheckBox2)

        _westCheckGroupManager = New CheckGroupManager
        _westCheckGroupManager.AddItem(_westA4706CheckBox1)
        _westCheckGroupManager.AddItem(_westA4706CheckBox2)
        _westCheckGroupManager.AddItem(_westJISCheckBox1)
        _westCheckGroupManager.AddItem(_westJISCheckBox2)

        ' All four rank groups get the same setup, indexed as in GetDirName. Items are added
        ' highest first with integer tags 3, 2 and 1. SetData looks up these tags, and StorePage,
        ' ReflectionRank and CreateDefaultSummary read them back as the rank. Every item is also
        ' added to _inputControls.
        For i As Integer = 0 To 3
            Dim rankGroup As Belsara.UserControlObjects.GroupCheckBox
            rankGroup = GetRankGroupCheckBox(i)

            rankGroup.Exclusive = True
            rankGroup.FixedColumnPitch = True
            _inputControls.Add(rankGroup.AddItem("等級３", 3))
            _inputControls.Add(rankGroup.AddItem("等級２", 2))
            _inputControls.Add(rankGroup.AddItem("等級１", 1))
            ' MaxColumns equals the item count, which is 3.
            rankGroup.MaxColumns = rankGroup.Items.Count
            rankGroup.MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            rankGroup.ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            rankGroup.Refresh()
            rankGroup = Nothing
        Next
        InitializeTabIndex(_workAreaPanel)
        root.SetHelpTopic(Me, HelpTopicIDs.等価損失等級_外壁開口部)
    End Sub

    ''' <summary>
    ''' Loads the active document into the controls. Checking controls here fires their
    ''' CheckedChanged handlers, so enable rules are applied while loading as well as at the end.
    ''' </summary>
    Protected Sub SetData()
        ' Without an active group or document nothing is loaded. ReflectionRank still runs at the
        ' end, so enable states follow the controls' current values.
        If Not ActiveGroup Is Nothing AndAlso (Not ActiveUnitDocument Is Nothing) Then
            Dim documentUnit As DocumentUnitSoundOpening
            documentUnit = CType(ActiveUnitDocument, DocumentUnitSoundOpening)
            For i As Integer = 0 To 3
                Dim groupName As String
                Dim index As Integer
                Dim value As Integer
                groupName = GetDirName(i)
                ' Each direction owns a key block starting at 200 + i*100. Offsets are +0 not
                ' applicable, +5 rank, +10/+11 A4706 for rank 3/2, +20/+21 JIS for rank 3/2, +30
                ' credential flag and +31 credential text. For example, south (i = 2) keeps its
                ' rank at 405 and its JIS rank-2 flag at 421.
                index = 200 + i * 100
                ' A not-applicable direction loads nothing else from its block.
                If documentUnit.GetBoolValue(index + 0) Then
                    Dim noControl As System.Windows.Forms.CheckBox = GetCheckBoxByName("_" + groupName + "NotApplicableCheckBox")
                    noControl.Checked = True
                Else
                    value = documentUnit.GetIntValue(index + 5)
                    ' A rank not above 0 leaves every rank item of this direction unchecked.
                    If value > 0 Then
                        Dim rankGroup As Belsara.UserControlObjects.GroupCheckBox = GetRankGroupCheckBox(i)
                        Dim rank As System.Windows.Forms.CheckBox = rankGroup.FindItemByTag(value, True)
                        If Not rank Is Nothing Then
                            rank.Checked = True
                        End If
                    End If
                    ' The credential box is checked before its text is set. Its handler runs
                    ' RefreshEnableStete, which enables the text box and would clear the text if
                    ' the box were still unchecked.
                    If documentUnit.GetBoolValue(index + 30) Then
                        Dim dataControl As System.Windows.Forms.TextBox
                        GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Checked = True
                        dataControl = GetTextBoxByName("_" + groupName + "OpeningCredentialTextBox")
                        dataControl.Text = documentUnit.GetValue(index + 31)
                    End If
                    ' Standard flags are restored only when they match the loaded rank: +10 and
                    ' +20 belong to rank 3, +11 and +21 to rank 2. A stored flag for the other
                    ' rank is ignored.
                    If value = 3 And documentUnit.GetBoolValue(index + 10) Then
                        Dim dataControl As System.Windows.Forms.CheckBox
                        dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox1")
                        dataControl.Checked = True
                    End If
                    If value = 2 And documentUnit.GetBoolValue(index + 10 + 1) Then
                        Dim dataControl As System.Windows.Forms.CheckBox
                        dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox2")
                        dataControl.Checked = True
                    End If
                    If value = 3 And documentUnit.GetBoolValue(index + 20) Then
                        Dim dataControl As System.Windows.Forms.CheckBox
                        dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox1")
                        dataControl.Checked = True
                    End If
                    If value = 2 And documentUnit.GetBoolValue(index + 20 + 1) Then
                        Dim dataControl As System.Windows.Forms.CheckBox
                        dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox2")
                        dataControl.Checked = True
                    End If
                End If
            Next

            LoadDescription(_descriptionPanel, ActiveUnitDocument)
            documentUnit = Nothing
        End If
        ' Runs last so that controls not matching the loaded rank are disabled and unchecked. For
        ' example, a stored rank 1 with a credential flag ends with the credential box unchecked,
        ' which then clears its text through RefreshEnableStete.
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' SetData fills the controls and applies the rank rules, and RefreshEnableStete then syncs the
    ''' credential text boxes. ConnectDescription is called last, after the values are loaded.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SetData()
        RefreshEnableStete()
        ConnectDescription(_descriptionPanel)
    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' ReleaseDescription is called before SaveDescription writes the description panel into
        ' the active document.
        ReleaseDescription(_descriptionPanel)

        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    Public Overrides Sub StorePage()
        MyBase.StorePage()

        ' If the base StorePage set CancelStorePage, nothing is written.
        If Me.CancelStorePage Then Return

        If Not (Me.ActiveUnitDocument Is Nothing) AndAlso Not (Me.ActiveUnitDocument.DestGroup Is Nothing) Then

            Dim documentUnit As DocumentUnitSoundOpening
            documentUnit = CType(ActiveUnitDocument, DocumentUnitSoundOpening)

            'グループに依存しないパラメータをクリアする
            documentUnit.DestGroup.DataDictionary.Clear()

            ' Because the dictionary was just cleared, only set values are written. False flags
            ' and an unset rank leave their keys absent, and SetData then treats them as unset.
            ' Keys use the same 200 + i*100 layout as SetData.
            For i As Integer = 0 To 3
                Dim groupName As String
                Dim index As Integer
                Dim noControl As System.Windows.Forms.CheckBox
                groupName = GetDirName(i)
                noControl = GetCheckBoxByName("_" + groupName + "NotApplicableCheckBox")

                index = 200 + i * 100
                ' A not-applicable direction stores only its +0 flag and drops any rank, standard
                ' or credential still shown.
                If noControl.Checked Then
                    documentUnit.SetValue(index + 0, "True")
                Else
                    Dim rank As Integer = 0
                    Dim rankGroup As Belsara.UserControlObjects.GroupCheckBox = GetRankGroupCheckBox(i)
                    If Not rankGroup.CheckedItem Is Nothing Then
                        ' The checked item's tag is the 3, 2 or 1 given in the constructor. With
                        ' no rank checked, rank stays 0 and no standard flag below can be saved.
                        rank = CType(rankGroup.CheckedItem.Tag, Integer)
                        documentUnit.SetValue(index + 5, rank.ToString)
                    End If

                    If GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Checked Then
                        documentUnit.SetValue(index + 30, "True")
                        ' Empty credential text is not stored, so the +30 flag can exist without a
                        ' +31 value.
                        If GetTextBoxByName("_" + groupName + "OpeningCredentialTextBox").Text.Length > 0 Then _
                                documentUnit.SetValue(index + 31, GetTextBoxByName("_" + groupName + "OpeningCredentialTextBox").Text)
                    End If
                    Dim dataControl As System.Windows.Forms.CheckBox
                    dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox1")
                    ' Each standard flag is saved only when its box is checked and the rank
                    ' matches, mirroring the rank checks in SetData.
                    If rank = 3 And dataControl.Checked Then
                        documentUnit.SetValue(index + 10, "True")
                    End If
                    dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox2")
                    If rank = 2 And dataControl.Checked Then
                        documentUnit.SetValue(index + 10 + 1, "True")
                    End If
                    dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox1")
                    If rank = 3 And dataControl.Checked Then
                        documentUnit.SetValue(index + 20, "True")
                    End If
                    dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox2")
                    If rank = 2 And dataControl.Checked Then
                        documentUnit.SetValue(index + 20 + 1, "True")
                    End If
                End If
            Next

            SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)

            documentUnit = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Builds the summary from the current controls, not from the document, in north, east, south,
    ''' west order. For example, north rank 3, east not applicable, south with no rank and west rank
    ''' 2 give "北 等級3、東 該当なし、南 、西 等級2".
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        Dim summary As String = ""
        Dim index As Integer
        For i As Integer = 0 To 3
            Dim groupName As String
            Dim noControl As System.Windows.Forms.CheckBox
            groupName = GetDirName(i)
            noControl = GetCheckBoxByName("_" + groupName + "NotApplicableCheckBox")
            index = 200 + i * 100
            ' The separator goes before every direction except the first.
            If summary.Length > 0 Then
                summary = summary + "、"
            End If

            Select Case i
                Case 0
                    summary = summary + "北"
                Case 1
                    summary = summary + "東"
                Case 2
                    summary = summary + "南"
                Case 3
                    summary = summary + "西"
            End Select
            summary = summary + " "

            ' A direction with neither flag nor rank keeps only its name and trailing space.
            If noControl.Checked Then
                summary = summary + "該当なし"
            Else
                Dim rank As Integer = 0
                Dim rankGroup As Belsara.UserControlObjects.GroupCheckBox = GetRankGroupCheckBox(i)
                If Not rankGroup.CheckedItem Is Nothing Then
                    rank = CType(rankGroup.CheckedItem.Tag, Integer)
                    summary = summary + "等級" & rank.ToString
                End If
            End If
        Next
        Return summary
    End Function

    ''' <summary>
    ''' Runs after the base handling when the group confirm dialog's OK is clicked, and may veto it
    ''' by setting e.Cancel.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        ' 割り付けチェック
        Dim roomArray() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
        Dim message As String = ""

        ' Holds light-environment groups that already passed, so a group shared by several
        ' selected rooms is compared once.
        Dim groupList As New List(Of Belsara.DocumentObjects.Group)

        Dim unitLightEnvironmentDoc As DocumentUnitLightEnvironment = _document.UnitLightEnvironment

        Dim flg As Boolean = False
        ' PrintingFlg stays True while light-environment values are read and is reset after the
        ' loop, which Exit For also reaches.
        unitLightEnvironmentDoc.PrintingFlg = True
        For Each targetRoom As DiagramRoom In roomArray

            Dim lightEnvironmentGroup As Belsara.DocumentObjects.Group = _document.UnitLightEnvironment.FindRoom(targetRoom)
            If Not lightEnvironmentGroup Is Nothing AndAlso Not groupList.Contains(lightEnvironmentGroup) Then
                ' The group is activated before the document's per-direction values are read.
                lightEnvironmentGroup.Activate()

                Dim blCheck As Decimal
                Dim JugeString As String

                ' Each ratio string becomes a number. Text containing "以上" counts as 0.1;
                ' otherwise it is parsed, and a failed parse such as an empty string leaves 0.
                blCheck = 0.0
                JugeString = unitLightEnvironmentDoc.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_北)
                If JugeString.IndexOf("以上") >= 0 Then
                    blCheck = 0.1
                Else
                    Decimal.TryParse(JugeString, blCheck)
                End If

                ' A mismatch either way ends the whole scan: a positive ratio while this form
                ' marks the direction not applicable, or a zero ratio while it does not. For
                ' example, "0.05" with north marked not applicable sets flg.
                If blCheck > 0.0 AndAlso _northNotApplicableCheckBox.Checked Then
                    flg = True : Exit For
                ElseIf blCheck = 0.0 AndAlso _northNotApplicableCheckBox.Checked = False Then
                    flg = True : Exit For
                End If

                ' East, south and west are checked the same way against their own not-applicable
                ' boxes.
                blCheck = 0.0
                JugeString = unitLightEnvironmentDoc.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_東)
                If JugeString.IndexOf("以上") >= 0 Then
                    blCheck = 0.1
                Else
                    Decimal.TryParse(JugeString, blCheck)
                End If

                If blCheck > 0.0 AndAlso _eastNotApplicableCheckBox.Checked Then
                    flg = True : Exit For
                ElseIf blCheck = 0.0 AndAlso _eastNotApplicableCheckBox.Checked = False Then
                    flg = True : Exit For
                End If

                blCheck = 0.0
                JugeString = unitLightEnvironmentDoc.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_南)
                If JugeString.IndexOf("以上") >= 0 Then
                    blCheck = 0.1
                Else
                    Decimal.TryParse(JugeString, blCheck)
                End If

                If blCheck > 0.0 AndAlso _southNotApplicableCheckBox.Checked Then
                    flg = True : Exit For
                ElseIf blCheck = 0.0 AndAlso _southNotApplicableCheckBox.Checked = False Then
                    flg = True : Exit For
                End If

                blCheck = 0.0
                JugeString = unitLightEnvironmentDoc.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_西)
                If JugeString.IndexOf("以上") >= 0 Then
                    blCheck = 0.1
                Else
                    Decimal.TryParse(JugeString, blCheck)
                End If

                If blCheck > 0.0 AndAlso _westNotApplicableCheckBox.Checked Then
                    flg = True : Exit For
                ElseIf blCheck = 0.0 AndAlso _westNotApplicableCheckBox.Checked = False Then
                    flg = True : Exit For
                End If

                ' A group is recorded only after all four directions agree.
                groupList.Add(lightEnvironmentGroup)

            End If
        Next
        unitLightEnvironmentDoc.PrintingFlg = False

        ' The warning asks whether to register anyway despite the mismatch and defaults to No. Any
        ' answer other than Yes cancels the confirmation.
        If flg = True Then
            If MessageBox.Show("光視環境で開口部が入力されている方位と一致していません。" + vbCrLf + _
                         "このまま登録しますか?", _
                         Application.ProductName, _
                         MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Warning, _
                         MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns a new group from a fresh DocumentUnitSoundOpening built on the current document,
    ''' separate from ActiveUnitDocument.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Group
        Dim document As New DocumentUnitSoundOpening(_document)
        Return document.Groups.Add
    End Function
    ''' <summary>
    ''' Applies the enable rules for each direction from its not-applicable box and checked rank,
    ''' and unchecks the credential and standard boxes it disables.
    ''' </summary>
    Private Sub ReflectionRank()
        ' Layout is suspended while many controls change and resumed with a layout pass at the
        ' end.
        _workAreaPanel.SuspendLayout()

        For i As Integer = 0 To 3
            Dim groupName As String
            Dim rankGroup As Belsara.UserControlObjects.GroupCheckBox

            groupName = GetDirName(i)

            Dim enable As Boolean
            enable = GetCheckBoxByName("_" + groupName + "NotApplicableCheckBox").Checked
            rankGroup = GetRankGroupCheckBox(i)
            rankGroup.Enabled = Not enable

            ' For a not-applicable direction, the rank group, both standard group boxes and the
            ' credential box are disabled, and the credential is unchecked. The standard boxes
            ' keep their check state here, but StorePage skips them for this direction.
            If enable Then
                GetGroupBoxByName("_" + groupName + "A4706GroupBox").Enabled = False
                GetGroupBoxByName("_" + groupName + "JISGroupBox").Enabled = False
                GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Enabled = False
                GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Checked = False
            Else
                Dim rank As Integer = 0
                If Not rankGroup.CheckedItem Is Nothing Then rank = CType(rankGroup.CheckedItem.Tag, Integer)
                GetGroupBoxByName("_" + groupName + "A4706GroupBox").Enabled = True
                Dim dataControl As System.Windows.Forms.CheckBox
                dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox1")
                ' Box 1 of each standard is only for rank 3 and box 2 only for rank 2. With rank 1
                ' or none, all four are disabled and unchecked.
                dataControl.Enabled = (rank = 3)
                If Not dataControl.Enabled Then dataControl.Checked = False
                dataControl = GetCheckBoxByName("_" + groupName + "A4706CheckBox2")
                dataControl.Enabled = (rank = 2)
                If Not dataControl.Enabled Then dataControl.Checked = False

                GetGroupBoxByName("_" + groupName + "JISGroupBox").Enabled = True
                dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox1")
                dataControl.Enabled = (rank = 3)
                If Not dataControl.Enabled Then dataControl.Checked = False
                dataControl = GetCheckBoxByName("_" + groupName + "JISCheckBox2")
                dataControl.Enabled = (rank = 2)
                If Not dataControl.Enabled Then dataControl.Checked = False

                ' The credential is allowed for ranks 2 and 3. For example, switching a direction
                ' from rank 3 to rank 1 unchecks it, and RefreshEnableStete then clears its text.
                GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Enabled = rank > 1
                If rank <= 1 Then
                    GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Checked = False
                End If
            End If
        Next

        ' Called here as well as through the credential box's event, so labels and text boxes
        ' follow even when no credential check state changed.
        RefreshEnableStete()

        _workAreaPanel.ResumeLayout(True)
    End Sub
    ''' <summary>
    ''' Maps 0 to 3 to the name fragment used to build control names such as
    ''' "_northNotApplicableCheckBox"; other values give an empty string. The same order fixes each
    ''' direction's key block, so east (1) uses keys 300 to 331.
    ''' </summary>
    Private Function GetDirName(ByVal direction As Integer) As String
        Dim rtn As String = ""
        Select Case direction
            Case 0
                rtn = "north"
            Case 1
                rtn = "east"
            Case 2
                rtn = "south"
            Case 3
                rtn = "west"
        End Select
        Return rtn
    End Function
    ''' <summary>
    ''' Uses the same index order as GetDirName; values outside 0 to 3 return Nothing.
    ''' </summary>
    Private Function GetRankGroupCheckBox(ByVal dirIndex As Integer) As Belsara.UserControlObjects.GroupCheckBox
        Dim rtn As Belsara.UserControlObjects.GroupCheckBox = Nothing
        Select Case dirIndex
            Case 0
                rtn = _northRankGroupCheckBox
            Case 1
                rtn = _eastRankGroupCheckBox
            Case 2
                rtn = _southRankGroupCheckBox
            Case 3
                rtn = _westRankGroupCheckBox
        End Select
        Return rtn
    End Function
    ''' <summary>
    ''' Enables each direction's credential label and text box only while its credential box is
    ''' checked, and empties the text otherwise, so unchecking discards the entered text.
    ''' </summary>
    Private Sub RefreshEnableStete()
        Dim enable As Boolean      '有効フラグ
        For i As Integer = 0 To 3
            Dim groupName As String
            groupName = GetDirName(i)

            enable = GetCheckBoxByName("_" + groupName + "OpeningCredentialCheckBox").Checked
            GetLabelByName("_" + groupName + "OpeningCredentialLabel").Enabled = enable
            Dim dataControl As System.Windows.Forms.TextBox
            dataControl = GetTextBoxByName("_" + groupName + "OpeningCredentialTextBox")
            dataControl.Enabled = enable
            If Not enable Then
                dataControl.Text = ""
            End If
            dataControl = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Any credential box toggle resyncs all credential labels and text boxes.
    ''' </summary>
    Private Sub OnCredentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        _eastOpeningCredentialCheckBox.CheckedChanged, _
        _westOpeningCredentialCheckBox.CheckedChanged, _
        _northOpeningCredentialCheckBox.CheckedChanged, _
        _southOpeningCredentialCheckBox.CheckedChanged

        RefreshEnableStete()
    End Sub

    ''' <summary>
    ''' One manager per direction, filled in the constructor with that direction's four standard
    ''' checkboxes.
    ''' </summary>
    Private _northCheckGroupManager As CheckGroupManager = Nothing
    Private _eastCheckGroupManager As CheckGroupManager = Nothing
    Private _southCheckGroupManager As CheckGroupManager = Nothing
    Private _westCheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' A rank change reruns ReflectionRank so the standard and credential boxes follow the new
    ''' rank.
    ''' </summary>
    Private Sub OnRankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _
        _eastRankGroupCheckBox.CheckedChanged, _
        _westRankGroupCheckBox.CheckedChanged, _
        _northRankGroupCheckBox.CheckedChanged, _
        _southRankGroupCheckBox.CheckedChanged

        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Attached in the constructor with AddHandler for all four not-applicable boxes.
    ''' </summary>
    Private Sub OnNotApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ReflectionRank()
    End Sub

End Class
End Namespace
