' Edits one unit's maintenance record on a work page, using an exclusive three-choice rank
' selector, two blocks of checkboxes and a description panel. The selected rank, held as the item
' tag 1 to 3, drives the rest of the page. ReflectionRank shows and stacks the checkbox blocks,
' SetData loads only the flags that rank allows, and StorePage clears the destination group and
' writes back the rank plus the checked flags that rank allows. Refresh loads data and then
' connects the description panel, while closing releases the panel before saving it.
Imports Belsara.AST.FixedDataKeys
Imports Belsara.DocumentObjects.DocumentUnitMaintenanceKeys
Imports Belsara.DocumentObjects.DocumentUnitKeys
Imports Belsara.AST
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.DescriptionItemKeys
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class UnitMaintenance
    Inherits UnitWorkPageFormBase

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The designer call must run before any control is touched. ActiveUnitDocument and
    ''' _displayItemKey are set before InitializeUnitForm, which receives the note looked up by that
    ''' key.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        '  この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' 操作対象のフォームの初期設定を行う
        ActiveUnitDocument = _root.ActiveDocument.UnitMaintenance
        _displayItemKey = WorkPageKeys.住戸_維持管理

        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        ' コントロールのデザイン設定の適用
        InitializeControlDesignSettings(Me)


        '記載図書タブのタグ設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each description control is tagged with its DescriptionItemKeys key, under the group tag
        ' set on the panel.
        _descriptionCheckBox1.Tag = 仕様書
        _descriptionCheckBox2.Tag = 平面図
        _descriptionCheckBox3.Tag = 構造図
        _descriptionCheckBox4.Tag = 設備図
        _descriptionTextBox1.Tag = その他
        _descriptionTextBox2.Tag = その他2
        _descriptionTextBox3.Tag = その他3

        ' Exclusive allows at most one rank to be checked. Each item's tag is its numeric rank,
        ' which SetData, StorePage, CreateDefaultSummary and ReflectionRank read back. Items are
        ' added highest first and each is registered in _inputControls.
        With _rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With
        ' Runs after the items exist so that block visibility matches the current selection before
        ' first display.
        ReflectionRank()

        root.SetHelpTopic(Me, HelpTopicIDs.維持管理対策等級_専用配管)
    End Sub
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ' ReflectionRank exits early while PageResetting is set, so the layout is redone here
        ' after the base reset.
        ReflectionRank()
    End Sub

    'データの表示
    Protected Sub SetData()
        ' Does nothing unless both an active group and a document are present.
        If ActiveGroup IsNot Nothing AndAlso ActiveUnitDocument IsNot Nothing Then

            Dim doc As DocumentUnitMaintenance = ActiveUnitDocument
            Dim cb As CheckBox
            Dim wrank As Integer = doc.GetIntValue(DocumentUnitMaintenanceKeys.等級)

            ' A rank of 0 means nothing is selected. When no item carries the stored tag, the
            ' selection stays as it was.
            If wrank > 0 Then
                cb = _rankGroupCheckBox.FindItemByTag(wrank, True)
                If cb IsNot Nothing Then
                    cb.Checked = True
                End If
            End If


            ' Flags are read only for ranks whose blocks show them. Rank 2 reads five flags and
            ' rank 3 reads all seven, while a stored rank of 1 leaves every flag checkbox
            ' untouched.
            If wrank > 1 Then
                _concreteCheckBox.Checked = doc.GetBoolValue(専用配管_コンクリート内への埋め込みなし)
                _otherRoomCheckBox.Checked = doc.GetBoolValue(専用配管_他住戸専用部内への設置なし)
                _undergroundCheckBox.Checked = doc.GetBoolValue(地中埋設管_コンクリート打設なし)
                _insideSmoothCheckBox.Checked = doc.GetBoolValue(排水管の性状等_排水管内面が平滑)
                _installationStateCheckBox.Checked = doc.GetBoolValue(排水管の性状等_たわみ抜け等が生じないよう設置)
                If wrank > 2 Then
                    _drainpipeCheckBox.Checked = doc.GetBoolValue(専用排水管_必要な清掃措置の確保)
                    _inspectionStepCheckBox.Checked = doc.GetBoolValue(配管点検口_主要接合部等の点検措置等の確保)
                End If
            End If

            LoadDescription(_descriptionPanel, ActiveUnitDocument)


            doc = Nothing
        End If
    End Sub

    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SetData()
        ' The description panel is connected only after its values have been loaded.
        ConnectDescription(_descriptionPanel)

    End Sub
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' The panel is released before its contents are saved to the document.
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    Public Overrides Sub StorePage()
        ' Nothing is written when the base class marks the store as cancelled.
        If CancelStorePage Then Exit Sub

        'データの保存

        If ActiveUnitDocument IsNot Nothing AndAlso ActiveUnitDocument.DestGroup IsNot Nothing Then
            Dim doc As DocumentUnitMaintenance = ActiveUnitDocument
            Dim wrank As Integer
            ' The dictionary is emptied first, so anything not written again below disappears. For
            ' example, going from rank 3 to rank 2 drops the two rank-3 flags even if their boxes
            ' are still checked.
            doc.DestGroup.DataDictionary.Clear()

            wrank = 0
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                wrank = _rankGroupCheckBox.CheckedItem.Tag
                ' With no rank selected, no rank key is written and wrank stays 0, so no flags are
                ' stored either.
                doc.SetValue(DocumentUnitMaintenanceKeys.等級, wrank.ToString)
            End If

            ' Flags are stored only as "True", and an unchecked box leaves its key absent.
            If wrank > 1 Then
                If _concreteCheckBox.Checked = True Then
                    doc.SetValue(専用配管_コンクリート内への埋め込みなし, "True")
                End If
                If _otherRoomCheckBox.Checked = True Then
                    doc.SetValue(専用配管_他住戸専用部内への設置なし, "True")
                End If
                If _undergroundCheckBox.Checked = True Then
                    doc.SetValue(地中埋設管_コンクリート打設なし, "True")
                End If
                If _insideSmoothCheckBox.Checked = True Then
                    doc.SetValue(排水管の性状等_排水管内面が平滑, "True")
                End If
                If _installationStateCheckBox.Checked = True Then
                    doc.SetValue(排水管の性状等_たわみ抜け等が生じないよう設置, "True")
                End If
                If wrank > 2 Then
                    If _drainpipeCheckBox.Checked = True Then
                        doc.SetValue(専用排水管_必要な清掃措置の確保, "True")
                    End If
                    If _inspectionStepCheckBox.Checked = True Then
                        doc.SetValue(配管点検口_主要接合部等の点検措置等の確保, "True")
                    End If
                End If
            End If

            SaveDescription(_descriptionPanel, ActiveUnitDocument)
            doc = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Returns "等級2" for rank 2, for example, or an empty string when no rank is selected.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        Dim stmp As String
        Dim wrank As Integer

        stmp = ""
        wrank = 0
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            wrank = _rankGroupCheckBox.CheckedItem.Tag
        End If

        If wrank > 0 Then
            stmp = "等級" & wrank.ToString
        End If

        Return stmp
    End Function
    Protected Overrides Function GetTemporaryGroup() As Group
        ' Wraps _document in a new DocumentUnitMaintenance and returns a group newly added to it.
        Dim doc As New DocumentUnitMaintenance(_document)
        Return doc.Groups.Add()
    End Function
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.RegistButtonClickEvent(sender, e)
    End Sub
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CancelButtonClickEvent(sender, e)
    End Sub
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        'データチェック
        ReflectionRank()
    End Sub
    ''' <summary>
    ''' Stacks the rank blocks below the selector at full work-area width. With rank 2, block 1 sits
    ''' at the selector's bottom; with rank 3, block 2 is then placed at block 1's bottom. The
    ''' description panel shows for no rank or for rank 2 and up, so only rank 1 hides it.
    ''' </summary>
    Private Sub ReflectionRank()
        If PageResetting Then Exit Sub


        Dim nextTop As Integer
        Dim wrank As Integer = 0
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            wrank = CType(_rankGroupCheckBox.CheckedItem.Tag, Integer)
        End If
        nextTop = _rankGroupCheckBox.Bottom
        If wrank >= 2 Then
            _blockOverRank1Panel.Visible = True
            _blockOverRank1Panel.Location = New Point(0, nextTop)
            _blockOverRank1Panel.Width = _workAreaPanel.Width
            nextTop = _blockOverRank1Panel.Bottom

        Else
            _blockOverRank1Panel.Visible = False
        End If

        If wrank >= 3 Then
            _blockOverRank2Panel.Visible = True
            _blockOverRank2Panel.Location = New Point(0, nextTop)
            _blockOverRank2Panel.Width = _workAreaPanel.Width
            nextTop = _blockOverRank2Panel.Bottom
        Else
            _blockOverRank2Panel.Visible = False
        End If

        _descriptionPanel.Visible = (wrank = 0) Or (wrank >= 2)

    End Sub

End Class
End Namespace
