' Builds the input page for the shared-area part of the elderly-consideration section, bound to
' the unit document's UnitOldPersonCommon section. The constructor sets up the base form, tags the
' description controls with document keys, fills an exclusive five-item rank selector, and labels
' and tags the pulldown checkboxes from FixedDatas tables. It also puts paired checkboxes into
' CheckGroupManager instances, then calls ReflectionRank. Later rank changes, the three
' not-applicable checkboxes and ResetPage all run ReflectionRank again. CreateDefaultSummary
' builds the summary text from the checked rank's Tag.
Imports Belsara.UserControlObjects.GroupCheckBox
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class UnitOldPersonCommon
    Inherits UnitWorkPageFormBase

#Region "オブジェクト作成とフォーム初期化"
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' A Visual Basic constructor must call the base constructor as its first statement, so
        ' InitializeComponent and everything after it run on an already initialised base form.
        MyBase.new(root, containerKeyValue)
        InitializeComponent()
        ActiveUnitDocument = _root.ActiveDocument.UnitOldPersonCommon

        ' _displayItemKey must be assigned before InitializeUnitForm, because the note text passed
        ' to it is looked up in FixedDatas.DisplayItemTypes by this key.
        _displayItemKey = WorkPageKeys.住戸_高齢者_共用
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        InitializeControlDesignSettings(Me)

        ' Each Tag holds the description group or item key that the control stands for.
        _descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.矩計図
        _descriptionTextBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他3

        With _rankGroupCheckBox
            ' Items are added from rank 5 down to rank 1, and each Tag is the rank as an Integer.
            ' Every created item is also added to _inputControls.
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級５", 5))
            _inputControls.Add(.AddItem("等級４", 4))
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            ' MaxColumns equals the item count, 5 here, so the control may give each rank its own
            ' column.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            ' Refresh comes after all layout properties are set, so the control is redrawn with
            ' the final settings.
            .Refresh()
        End With

        'プルダウンの設定
        _differenceLevelCheckBox1.Text = FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差なし).Text
        ' The fixed-data Key is stored as an Integer in Tag, mirroring how the rank items carry
        ' Integer tags.
        _differenceLevelCheckBox1.Tag = CInt(FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差なし).Key)
        _passageAntiFallCheckBox1.Text = FixedDatas.UnitOPCPassageAntiFallHandrailTypes(UnitOPCPassageAntiFallHandrailTypeKeys.開放なし).Text
        _passageAntiFallCheckBox1.Tag = CInt(FixedDatas.UnitOPCPassageAntiFallHandrailTypes(UnitOPCPassageAntiFallHandrailTypeKeys.開放なし).Key)
        _passageAntiFallCheckBox2.Text = FixedDatas.UnitOPCPassageAntiFallHandrailTypes(UnitOPCPassageAntiFallHandrailTypeKeys.転落防止手摺設置).Text
        _passageAntiFallCheckBox2.Tag = CInt(FixedDatas.UnitOPCPassageAntiFallHandrailTypes(UnitOPCPassageAntiFallHandrailTypeKeys.転落防止手摺設置).Key)
        _antiFallHandrailCheckBox1.Text = FixedDatas.UnitOPCStairsAntiFallHandrailTypes(UnitOPCStairsAntiFallHandrailTypeKeys.開放なし).Text
        _antiFallHandrailCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsAntiFallHandrailTypes(UnitOPCStairsAntiFallHandrailTypeKeys.開放なし).Key)
        _antiFallHandrailCheckBox2.Text = FixedDatas.UnitOPCStairsAntiFallHandrailTypes(UnitOPCStairsAntiFallHandrailTypeKeys.転落防止手摺設置).Text
        _antiFallHandrailCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsAntiFallHandrailTypes(UnitOPCStairsAntiFallHandrailTypeKeys.転落防止手摺設置).Key)
        _elevatorUseCheckBox1.Text = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Text
        _elevatorUseCheckBox1.Tag = CInt(FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Key)
        _elevatorUseCheckBox2.Text = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Text
        _elevatorUseCheckBox2.Tag = CInt(FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Key)
        _elevatorSpecCheckBox1.Text = FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Text
        _elevatorSpecCheckBox1.Tag = CInt(FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Key)
        _elevatorSpecCheckBox2.Text = FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.かご奥行内法寸法1350mm以上).Text
        _elevatorSpecCheckBox2.Tag = CInt(FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.かご奥行内法寸法1350mm以上).Key)
        _elevatorDifferenceLevelCheckBox1.Text = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし).Text
        _elevatorDifferenceLevelCheckBox1.Tag = CInt(FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし).Key)
        _elevatorDifferenceLevelCheckBox2.Text = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし).Text
        _elevatorDifferenceLevelCheckBox2.Tag = CInt(FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし).Key)

        ' Seven managers are built, each holding exactly two checkboxes. The elevator spec
        ' checkboxes are not added to any manager.
        _checkManagers = New List(Of CheckGroupManager)
        Dim Manager As CheckGroupManager

        Manager = New CheckGroupManager()
        Manager.AddItem(_differenceLevelCheckBox1)
        Manager.AddItem(_differenceLevelCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        Manager.AddItem(_passageAntiFallCheckBox1)
        Manager.AddItem(_passageAntiFallCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        Manager.AddItem(_slopeCheckBox1)
        Manager.AddItem(_slopeCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        Manager.AddItem(_riserCheckBox1)
        Manager.AddItem(_riserCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        Manager.AddItem(_antiFallHandrailCheckBox1)
        Manager.AddItem(_antiFallHandrailCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        Manager.AddItem(_elevatorUseCheckBox1)
        Manager.AddItem(_elevatorUseCheckBox2)
        _checkManagers.Add(Manager)

        Manager = New CheckGroupManager()
        ' This group pairs difference-level checkboxes 2 and 3. Checkbox 1 stays outside every
        ' manager.
        Manager.AddItem(_elevatorDifferenceLevelCheckBox2)
        Manager.AddItem(_elevatorDifferenceLevelCheckBox3)
        _checkManagers.Add(Manager)

        ' ReflectionRank runs only after every control, tag and group has been set up, so the
        ' first display already matches the current rank.
        ReflectionRank()
        root.SetHelpTopic(Me, HelpTopicIDs.高齢者等への配慮_共用部分)
    End Sub

#End Region

#Region "コントロールイベント"

    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' A single handler serves all three not-applicable checkboxes, and a change to any of them
    ''' re-applies the rank.
    ''' </summary>
    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _passageNotApplicableCheckBox.CheckedChanged, _notApplicableCheckBox.CheckedChanged, _nonSharingStairsCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

#End Region

#Region "サマリー"

    ''' <summary>
    ''' If rank item 4 is checked, its Tag gives Rank = 4 and the result is "等級4", written with a
    ''' half-width digit, unlike the item label "等級４". If no item is checked, Rank stays 0 and the
    ''' summary is an empty string.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        Dim RankKey As String = ""
        Dim Rank As Integer = 0

        If _rankGroupCheckBox.CheckedItem() IsNot Nothing Then
            Rank = CInt(_rankGroupCheckBox.CheckedItem().Tag)
        End If

        If Rank > 0 Then '等級記入
            RankKey = "等級" & Rank.ToString()
        End If

        Return RankKey
    End Function

#End Region

#Region "テンポラリグループの生成"
    ''' <summary>
    ''' Wraps _document in a new DocumentUnitOldPersonCommon, adds one group to it and returns that
    ''' group. The wrapper object itself is not kept.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        Dim TempDoc As New Belsara.DocumentObjects.DocumentUnitOldPersonCommon(_document)
        Return TempDoc.Groups.Add
    End Function
#End Region

#Region "リセット"

    ''' <summary>
    ''' Order matters here: the base reset runs first, then ReflectionRank updates the controls,
    ''' then SaveControlValues records the values as they are after that update.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ReflectionRank()
        SaveControlValues()
    End Sub

#End Region

#Region "変数"

    '前回描画した点数
    Private _lastRank As Integer = 0

#End Region

End Class
End Namespace
