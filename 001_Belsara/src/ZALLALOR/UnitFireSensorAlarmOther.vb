' A work page for a unit's fire sensor and alarm setting with respect to other dwelling units. It
' offers an exclusive rank choice, a type group and a location group, a not-applicable checkbox
' and a description panel. The type and location items depend on the chosen rank. RefreshPage
' calls SetData to copy values from the active unit document into the controls, StorePage writes
' the checked state back as strings, and CreateDefaultSummary builds a short text from the same
' controls. ReflectionRank rebuilds the rank-dependent items each time the rank changes and keeps
' _inputControls matched to the items that currently exist.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.UserControlObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class UnitFireSensorAlarmOther
    Inherits UnitWorkPageFormBase

    Public Sub New()

        ' この呼び出しが必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' ActiveUnitDocument is assigned right after InitializeComponent, so SetData, StorePage and
    ''' the description calls all work on this document section. The tags set below link each
    ''' description control to its item for the panel's load, save and connect calls.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        ' この呼び出しが必要です。
        InitializeComponent()
        ActiveUnitDocument = Me._root.ActiveDocument.UnitFireSensorAlarmOther
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me._displayItemKey = WorkPageKeys.住戸_火災_感知警報_他住戸
        MyBase.InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)
        InitializeControlDesignSettings(Me)
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.設備図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3
        ' コントロール初期化
        With Me._rankGroupCheckBox
            ' The rank choice is single-select, and each item's tag is its rank number. StorePage
            ' and CreateDefaultSummary read that number back through CheckedItem.Tag, and SetData
            ' finds the item with FindItemByTag.
            .Exclusive = True
            .FixedColumnPitch = True
            Me._inputControls.Add(.AddItem("等級４", 4))
            Me._inputControls.Add(.AddItem("等級３", 3))
            Me._inputControls.Add(.AddItem("等級２", 2))
            Me._inputControls.Add(.AddItem("等級１", 1))
            ' MaxColumns equals the item count, so all four rank items can sit in one row.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With
        With Me._typeGroupCheckBox
            ' This text appears while the group has no items, which ReflectionRank causes for rank
            ' 0 or 1. ReflectionRank also sets Exclusive back to True, so the False here does not
            ' last past the constructor.
            .NonItemText = "この項目は等級2以上を選択すると表示されます。"
            .Exclusive = False
        End With
        With Me._locationGroupCheckBox
            .Exclusive = True
            ' These location items are only temporary. ReflectionRank, called just below, removes
            ' them from _inputControls, clears the group and adds the items that fit the current
            ' rank.
            For Each key As DataFixedKeyObjectItem(Of UnitFireSensorLocationOtherTypes, UnitFireSensorLocationOtherTypeKeys) In FixedDatas.UnitFireSensorLocationOtherTypes
                Me._inputControls.Add(.AddItem(key.Text, key))
            Next
            .Refresh()
        End With
        '_rankGroupCheckBoxと_typeGroupCheckBoxの状態を反映
        ReflectionRank()


        root.SetHelpTopic(Me, HelpTopicIDs.感知警報装置設置等級_他住戸等火災時)
    End Sub

    ''' <summary>
    ''' The page's data is loaded before ConnectDescription, so the description controls are
    ''' connected only after they already hold the document's values.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SetData()
        MyBase.ConnectDescription(Me._descriptionPanel)
    End Sub

    ''' <summary>
    ''' The description is released before it is saved to the unit document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        MyBase.ReleaseDescription(Me._descriptionPanel)
        MyBase.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' ReflectionRank returns at once while PageResetting is True. This call therefore rebuilds the
    ''' dependent groups only if that flag has already been cleared by the time it runs.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Does nothing, not even loading the description, unless both an active group and an active
    ''' unit document exist.
    ''' </summary>
    Protected Sub SetData()
        If Not Me.ActiveGroup Is Nothing Then
            If Not Me.ActiveUnitDocument Is Nothing Then
                Dim ufs As DocumentUnitFireSensorAlarmOther = Me.ActiveUnitDocument

                Dim notapplicable As Boolean = ufs.GetBoolValue(DocumentUnitFireAlarmOtherKeys.該当なし)
                Me._notApplicableCheckBox.Checked = notapplicable

                If Not notapplicable Then
                    'ランク
                    Dim rank As Integer = ufs.GetIntValue(DocumentUnitFireAlarmOtherKeys.等級)
                    ' A rank of 0 or less leaves every rank item unchecked. Checking a rank item
                    ' raises CheckedChanged, which runs ReflectionRank, so the type and location
                    ' items are rebuilt before the loops below look them up. For example, a stored
                    ' rank of 3 leaves one type item, so lookups for the other types return
                    ' Nothing and are skipped.
                    If rank > 0 Then
                        Dim rankSelect As CheckBox = Me._rankGroupCheckBox.FindItemByTag(rank, True)
                        If rankSelect IsNot Nothing Then
                            rankSelect.Checked = True
                        End If
                    End If
                    'グループ
                    For Each type As DataFixedKeyObjectItem(Of UnitFireSensorAlarmOtherTypes, UnitFireSensorAlarmOtherTypeKeys) In FixedDatas.UnitFireSensorAlarmOtherTypes
                        Dim typeCheck As CheckBox = Me._typeGroupCheckBox.FindItemByTag(type, False)
                        If Not typeCheck Is Nothing Then
                            Dim b As Boolean = False

                            Dim key As DocumentUnitFireAlarmOtherKeys = ufs.ConvertFromUnitFireSensorAlarmOtherTypesKey(type.Key)
                            If key <> DocumentUnitFireAlarmOtherKeys.None Then
                                ' If the value is missing or cannot be parsed, TryParse leaves b
                                ' as False. StorePage writes only Boolean.TrueString, so a key it
                                ' left out reads back as unchecked.
                                Boolean.TryParse(ufs.GetValue(key), b)
                                typeCheck.Checked = b
                            End If
                        End If
                    Next
                    '場所
                    For Each location As DataFixedKeyObjectItem(Of UnitFireSensorLocationOtherTypes, UnitFireSensorLocationOtherTypeKeys) In FixedDatas.UnitFireSensorLocationOtherTypes
                        Dim locationCheck As CheckBox = Me._locationGroupCheckBox.FindItemByTag(location, False)
                        If Not locationCheck Is Nothing Then
                            Dim b As Boolean = False

                            Dim key As DocumentUnitFireAlarmOtherKeys = ufs.ConvertFromUnitFireSensorLocationOtherTypesKey(location.Key)
                            If key <> DocumentUnitFireAlarmOtherKeys.None Then
                                Boolean.TryParse(ufs.GetValue(key), b)
                                locationCheck.Checked = b
                            End If
                        End If
                    Next

                End If

                ' The description is loaded even when the page is marked not applicable.
                Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
            End If
        End If

    End Sub

    ''' <summary>
    ''' When CancelStorePage is set, nothing is stored, and the base StorePage is not called either.
    ''' </summary>
    Public Overrides Sub StorePage()
        If Me.CancelStorePage Then
            Return
        End If

        MyBase.StorePage()

        If Not Me.ActiveUnitDocument Is Nothing AndAlso Not Me.ActiveUnitDocument.DestGroup Is Nothing Then
            Dim us As DocumentUnitFireSensorAlarmOther = Me.ActiveUnitDocument
            ' The dictionary is cleared first, so only checked items are written back. When not
            ' applicable is checked, only that flag is saved and any rank, type or location
            ' selections are dropped.
            us.DestGroup.DataDictionary.Clear()
            If Me._notApplicableCheckBox.Checked Then
                us.SetValue(DocumentUnitFireAlarmOtherKeys.該当なし, Boolean.TrueString)
            Else
                Dim rank As Integer = 0
                If Not Me._rankGroupCheckBox.CheckedItem Is Nothing Then
                    ' The tag holds the integer rank given when the rank item was added in the
                    ' constructor.
                    rank = Me._rankGroupCheckBox.CheckedItem.Tag
                    us.SetValue(DocumentUnitFireAlarmOtherKeys.等級, rank.ToString())
                End If
                For Each typeItem As CheckBox In Me._typeGroupCheckBox.Items
                    If typeItem.Checked Then
                        Dim type As DataFixedKeyObjectItem(Of UnitFireSensorAlarmOtherTypes, UnitFireSensorAlarmOtherTypeKeys) = typeItem.Tag
                        Dim key As DocumentUnitFireAlarmOtherKeys = us.ConvertFromUnitFireSensorAlarmOtherTypesKey(type.Key)
                        If key <> DocumentUnitFireAlarmOtherKeys.None Then
                            us.SetValue(key, Boolean.TrueString)
                        End If
                    End If
                Next
                ' Locations are stored only for rank 2 or higher, the same condition under which
                ' ReflectionRank offers location items. Types need no such check because their
                ' group is empty below rank 2.
                If rank >= 2 Then
                    For Each locationItem As CheckBox In Me._locationGroupCheckBox.Items
                        If locationItem.Checked Then
                            Dim type As DataFixedKeyObjectItem(Of UnitFireSensorLocationOtherTypes, UnitFireSensorLocationOtherTypeKeys) = locationItem.Tag
                            Dim key As DocumentUnitFireAlarmOtherKeys = us.ConvertFromUnitFireSensorLocationOtherTypesKey(type.Key)
                            If key <> DocumentUnitFireAlarmOtherKeys.None Then
                                us.SetValue(key, Boolean.TrueString)
                            End If
                        End If
                    Next
                End If
            End If

            MyBase.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
        End If

    End Sub

    ''' <summary>
    ''' Builds either the not-applicable text alone, or the rank text followed by a short label for
    ''' the checked type, joined by _summarySeparator. For example, rank 4 with the first type
    ''' checked gives "等級4", then the separator, then "共住用自火報". The separator is added only when
    ''' rank text already exists.
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        Dim result As String = ""
        If Me._notApplicableCheckBox.Checked Then
            result = "該当なし"
        Else
            Dim rank As Integer = 0
            If Not Me._rankGroupCheckBox.CheckedItem Is Nothing Then
                rank = Me._rankGroupCheckBox.CheckedItem.Tag
            End If
            If rank > 0 Then
                result = "等級" & rank.ToString()
            End If
            If Not Me._typeGroupCheckBox.CheckedItem Is Nothing Then
                Dim type As DataFixedKeyObjectItem(Of UnitFireSensorAlarmOtherTypes, UnitFireSensorAlarmOtherTypeKeys) = Me._typeGroupCheckBox.CheckedItem.Tag
                If result.Length > 0 Then result &= _summarySeparator
                Select Case type.Key
                    Case UnitFireSensorAlarmOtherTypeKeys.共同住宅用自動火災報知設備又は同等品
                        result &= "共住用自火報"
                    Case UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備自動鳴動
                        result &= "住戸用自火報＋共住用警報(自動)"
                    Case UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備
                        result &= "住戸用自火報＋共住用警報"
                    Case UnitFireSensorAlarmOtherTypeKeys.共同住宅用非常警報設備
                        result &= "共住用警報"
                End Select
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Acts only when not applicable is checked. It clears the selection, then selects every
    ''' drawing item of each room that has at least one True entry in IsExitFloorList. The first
    ''' item added becomes ActiveItem, and then the diagram is redrawn. Otherwise the base selection
    ''' is left unchanged.
    ''' </summary>
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)
        MyBase.OnInitializeRoomSelection(e)

        If Me._notApplicableCheckBox.Checked Then
            '該当なしの場合は、同一階に他住戸がならば選択を付ける。
            e.DDE.SelectedItems.Clear()
            Dim isFirst As Boolean = True
            For Each room As DiagramRoom In Me._document.DiagramRoot.Rooms
                Dim isExit As Boolean = False
                For Each key As KeyValuePair(Of DiagramRoom.MaisonetteUnitDoorPositions, Boolean) In room.IsExitFloorList
                    If key.Value Then
                        isExit = True
                        Exit For
                    End If
                Next
                If isExit Then
                    For Each item As DiagramDrawingItem In room.DrawingItems
                        e.DDE.SelectedItems.Add(item)
                        If isFirst Then
                            isFirst = False
                            e.DDE.ActiveItem = item
                        End If
                    Next
                End If
            Next
            e.DDE.Draw()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new document section on the current document and returns a newly added group from
    ''' it.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        Dim doc As DocumentUnitFireSensorAlarmOther = New DocumentUnitFireSensorAlarmOther(Me._document)
        Return doc.Groups.Add()
    End Function

    ''' <summary>
    ''' Disabling the groups does not clear their checks. StorePage ignores those checks anyway
    ''' while not applicable is checked.
    ''' </summary>
    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        Dim enabled As Boolean = Not CType(sender, CheckBox).Checked
        Me._rankGroupCheckBox.Enabled = enabled
        Me._typeGroupCheckBox.Enabled = enabled
        Me._locationGroupCheckBox.Enabled = enabled
    End Sub

    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Rebuilds the dependent groups from the checked rank. For the type group, rank 4 gives two
    ''' items, rank 3 gives one, rank 2 gives one, and any other rank gives none. For the location
    ''' group, rank 2 or higher gives two items, and lower ranks give none. Clearing the groups
    ''' loses their checks, which is why SetData restores the rank before the types and locations.
    ''' </summary>
    Private Sub ReflectionRank()
        If Me.PageResetting Then
            Return
        End If

        Dim rank As Integer = 0
        If Not Me._rankGroupCheckBox.CheckedItem Is Nothing Then
            rank = Me._rankGroupCheckBox.CheckedItem.Tag
        End If

        With Me._typeGroupCheckBox
            ' Forcing single selection leaves at most one checked type, so CheckedItem in
            ' CreateDefaultSummary refers to one type.
            .Exclusive = True

            Dim removeControl As CheckBox
            ' The old items are removed from _inputControls before Clear, so the list never holds
            ' controls that are no longer in the group.
            For Each removeControl In .Items
                If Me._inputControls.Contains(removeControl) Then
                    Me._inputControls.Remove(removeControl)
                End If
            Next

            .Clear()
            Select Case rank
                Case 4
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.共同住宅用自動火災報知設備又は同等品).Text _
                                                    , FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.共同住宅用自動火災報知設備又は同等品)))
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備自動鳴動).Text _
                                                    , FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備自動鳴動)))

                Case 3
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備).Text _
                                                    , FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備)))

                Case 2
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.共同住宅用非常警報設備).Text _
                                                    , FixedDatas.UnitFireSensorAlarmOtherTypes(UnitFireSensorAlarmOtherTypeKeys.共同住宅用非常警報設備)))
            End Select
            .Refresh()
        End With

        With Me._locationGroupCheckBox
            .Exclusive = True
            Dim removeControl As CheckBox
            For Each removeControl In .Items
                If Me._inputControls.Contains(removeControl) Then
                    Me._inputControls.Remove(removeControl)
                End If
            Next
            ' Like the type group, this group loses its old items and their checks, and
            ' _inputControls is cleaned first.
            .Clear()
            Select Case rank
                Case Is >= 2
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorLocationOtherTypes(UnitFireSensorLocationOtherTypeKeys.当該階及び直下の階).Text _
                                                    , FixedDatas.UnitFireSensorLocationOtherTypes(UnitFireSensorLocationOtherTypeKeys.当該階及び直下の階)))
                    Me._inputControls.Add(.AddItem(FixedDatas.UnitFireSensorLocationOtherTypes(UnitFireSensorLocationOtherTypeKeys.その他).Text _
                                                    , FixedDatas.UnitFireSensorLocationOtherTypes(UnitFireSensorLocationOtherTypeKeys.その他)))
            End Select

            .Refresh()
        End With

    End Sub

End Class
End Namespace
