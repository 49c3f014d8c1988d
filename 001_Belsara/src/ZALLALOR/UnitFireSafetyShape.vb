' Edits the active document's unit fire safety plane-shape entry on a work page that has three
' check groups: shape type, rank 3/2/1 and fire prevention spec. The constructor fills the groups
' from fixed data and registers each item in _inputControls. RefreshPage then loads the document
' into the controls through SetData, and StorePage clears the group's data and writes the controls
' back. Rank and spec are enabled, stored and summarised only under the その他 shape, and the chosen
' rank decides which single spec item stays enabled. The description panel is connected on
' refresh, and it is released and saved before the base closing runs.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.UserControlObjects

Namespace ZALLALOR
Public Class UnitFireSafetyShape
    Inherits UnitWorkPageFormBase

#Region "コンストラクタ"
    ''' <summary>
    ''' Designer constructor: it only builds the controls, binds no document and fills no check
    ''' groups.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runtime constructor: _displayItemKey must be set before InitializeUnitForm, because the
    ''' display item note passed to it is looked up by that key.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加してください。
        ActiveUnitDocument = _root.ActiveDocument.UnitFireSafetyShape
        _displayItemKey = WorkPageKeys.住戸_火災_平面形状

        'ワークページの初期化
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        'フォーム上のコントロールの設定を初期化
        Me.InitializeControlDesignSettings(Me)

        '記載図書パネルのタグ設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' These tags link each description control to a description item key: three check boxes
        ' for document kinds and three text boxes for the free "other" entries.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.建具表
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        '※個別設定※
        'グループチェックボックスの設定
        With _shapeGroupCheckBox
            ' Exclusive is set on every group, and the rest of the code reads a single CheckedItem
            ' from each group.
            .Exclusive = True
            For Each unitFireSafetyShapeType As DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys) In FixedDatas.UnitFireSafetyShapeTypes
                ' Each item's tag is the fixed-data entry itself. SetData finds items by this tag,
                ' and StorePage, RefreshControlEnabled and the summary cast it back to read its
                ' Key.
                _inputControls.Add(.AddItem(unitFireSafetyShapeType.Text, unitFireSafetyShapeType))
            Next
            .Refresh()
        End With
        With _rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            ' Rank tags are plain Integers 3, 2 and 1. SetData finds them by the stored rank
            ' number, StorePage writes the tag as text, and ReflectionRank maps each rank to one
            ' spec item.
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            ' Sets as many columns as there are rank items, three here.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With
        With _firePreventionSpecGroupCheckBox
            .Exclusive = True
            For Each unitFireSafetyFirePreventionSpecType As DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys) In FixedDatas.UnitFireSafetyFirePreventionSpecTypes
                _inputControls.Add(.AddItem(unitFireSafetyFirePreventionSpecType.Text, unitFireSafetyFirePreventionSpecType))
            Next
            .Refresh()
        End With
        root.SetHelpTopic(Me, HelpTopicIDs.避難安全対策_他住戸等火災時_平面形状)
    End Sub
#End Region

#Region "機能ロジック関数"
    '*******************************************************
    '** 機能           : データセット(ページ更新時のみ)
    '**
    '*******************************************************
    Protected Sub SetData()

        ' Without a group or a document nothing is loaded, but control enablement is still
        ' refreshed at the end.
        If ActiveGroup IsNot Nothing AndAlso ActiveUnitDocument IsNot Nothing Then
            With CType(ActiveUnitDocument, Belsara.DocumentObjects.DocumentUnitFireSafetyShape)
                '該当なし
                Dim notApplicable As Boolean = .GetBoolValue(DocumentUnitFireSafetyShapeKeys.該当なし)
                _notApplicableCheckBox.Checked = notApplicable
                ' When 該当なし is stored, the groups keep whatever check state they had, and only the
                ' description is loaded.
                If notApplicable = False Then
                    For Each unitFireSafetyShapeType As DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys) In FixedDatas.UnitFireSafetyShapeTypes
                        Dim item As CheckBox = _shapeGroupCheckBox.FindItemByTag(unitFireSafetyShapeType, False)
                        If item Is Nothing = False Then
                            Dim checked As Boolean = False
                            ' A shape type that converts to None has no document key, so its check
                            ' box is left untouched.
                            Dim key As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeTypesKey(unitFireSafetyShapeType.Key)
                            If key <> DocumentUnitFireSafetyShapeKeys.None Then
                                ' Stored text that does not parse as a Boolean leaves checked
                                ' False, so the item ends up unchecked.
                                Boolean.TryParse(.GetValue(key), checked)
                                item.Checked = checked
                            End If
                        End If
                    Next
                    Dim rank As Integer = .GetIntValue(DocumentUnitFireSafetyShapeKeys.耐火等級)
                    ' A rank of 0 or less means none was stored, so no rank item is checked.
                    If rank > 0 Then
                        Dim item As CheckBox = _rankGroupCheckBox.FindItemByTag(rank, True)
                        If item Is Nothing = False Then item.Checked = True
                    End If
                    For Each unitFireSafetyFirePreventionSpecType As DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys) In FixedDatas.UnitFireSafetyFirePreventionSpecTypes
                        Dim item As CheckBox = _firePreventionSpecGroupCheckBox.FindItemByTag(unitFireSafetyFirePreventionSpecType, False)
                        If item Is Nothing = False Then
                            Dim checked As Boolean = False
                            Dim key As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeFirePreventionSpecFirePreventionSpecTypesKey(unitFireSafetyFirePreventionSpecType.Key)
                            If key <> DocumentUnitFireSafetyShapeKeys.None Then
                                Boolean.TryParse(.GetValue(key), checked)
                                item.Checked = checked
                            End If
                        End If
                    Next
                End If
                LoadDescription(_descriptionPanel, ActiveUnitDocument)
            End With
        End If

        'コントロールの有効無効
        RefreshControlEnabled()
    End Sub
#End Region

#Region "オーバーライド"
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetData runs after the base refresh and before the description panel is connected.
        SetData()
        ConnectDescription(_descriptionPanel) '記載図書の連動
    End Sub

    Public Overrides Sub WorkPageClosing()
        ' Here the panel is released before it is saved, the reverse of RefreshPage, which loads
        ' first and then connects.
        ReleaseDescription(_descriptionPanel)               '記載図書の切り離し
        SaveDescription(_descriptionPanel, ActiveUnitDocument) '記載図書の入力確定保存
        '記載図書の切り離しと保存はここまでに必ず行う
        MyBase.WorkPageClosing()
    End Sub

    '初期化
    '継承先のオーバーライドメソッドから基底クラスのメソッドを実行した場合，リセットのみを行う．（入力後PageBaseのコントロールへの連動はコールしない）
    Public Overrides Sub ResetPage()
        ' Only the base reset runs, and enablement is then recomputed from the reset check states.
        ' ReflectionRank exits while PageResetting is set, so spec items keep their current
        ' enablement during a reset.
        MyBase.ResetPage()
        'コントロールの有効無効
        RefreshControlEnabled()
    End Sub

    '保存
    '継承先のオーバーライドメソッド内で，処理を行った後に基底クラスのメソッドの実行する（保険）
    Public Overrides Sub StorePage()
        ' A cancelled store skips even the base store.
        If CancelStorePage = True Then Exit Sub
        MyBase.StorePage()

        '非表示ページの場合は保存しない
        If ActiveUnitDocument Is Nothing OrElse ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub

        'ドキュメントに入力情報を登録する
        With CType(ActiveUnitDocument, Belsara.DocumentObjects.DocumentUnitFireSafetyShape)
            ' Clearing first means that unchecked items, and any rank or spec left from an earlier
            ' store, leave no key behind. Only checked choices are written, each as "True".
            .DestGroup.DataDictionary.Clear()
            If _notApplicableCheckBox.Checked Then
                .SetValue(DocumentUnitFireSafetyShapeKeys.該当なし, "True")
            Else
                ' hasOther records whether the その他 shape is checked. Rank and spec are saved only
                ' in that case, matching RefreshControlEnabled, which enables those groups only
                ' for that shape.
                Dim hasOther As Boolean = False
                For Each item As CheckBox In _shapeGroupCheckBox.Items
                    If item.Checked = True Then
                        Dim unitFireSafetyShapeType As DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys) = item.Tag
                        Dim key As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeTypesKey(unitFireSafetyShapeType.Key)
                        If unitFireSafetyShapeType.Key = UnitFireSafetyShapeTypeKeys.その他 Then hasOther = True
                        If key <> DocumentUnitFireSafetyShapeKeys.None Then
                            .SetValue(key, "True")
                        End If
                    End If
                Next
                If hasOther Then
                    If _rankGroupCheckBox.CheckedItem Is Nothing = False Then
                        ' The Integer tag is stored as its digits, so rank 2 becomes "2", which
                        ' GetIntValue reads back in SetData.
                        .SetValue(DocumentUnitFireSafetyShapeKeys.耐火等級, CType(_rankGroupCheckBox.CheckedItem.Tag, Integer).ToString)
                    End If
                    For Each item As CheckBox In _firePreventionSpecGroupCheckBox.Items
                        ' Enabled is tested as well, so a spec item left checked but disabled by
                        ' the rank is dropped. With rank 2, only the 20-minute item can be saved.
                        If item.Checked = True And item.Enabled = True Then
                            Dim unitFireSafetyFirePreventionSpecType As DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys) = item.Tag
                            Dim key As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeFirePreventionSpecFirePreventionSpecTypesKey(unitFireSafetyFirePreventionSpecType.Key)
                            If key <> DocumentUnitFireSafetyShapeKeys.None Then
                                .SetValue(key, "True")
                            End If
                        End If
                    Next
                End If
            End If
            ' The description is saved in both branches, including under 該当なし.
            SaveDescription(_descriptionPanel, ActiveUnitDocument) '記載図書の入力確定保存
        End With
    End Sub

    'サマリー作成
    Protected Overrides Function CreateDefaultSummary() As String
        ' Stays empty when 該当なし is off and no shape is checked.
        Dim summary As String = ""

        If _notApplicableCheckBox.Checked Then
            summary = "該当なし"
        Else
            If Not _shapeGroupCheckBox.CheckedItem Is Nothing Then
                Dim unitFireSafetyShapeType As DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys) = _shapeGroupCheckBox.CheckedItem.Tag
                Select Case unitFireSafetyShapeType.Key
                    Case UnitFireSafetyShapeTypeKeys.通常の歩行経路による2方向へ避難可
                        summary = "2方向避難"
                    Case UnitFireSafetyShapeTypeKeys.直通階段との間に他住戸なし
                        summary = "他住戸等なし"
                    Case UnitFireSafetyShapeTypeKeys.その他
                        summary = "その他"
                        ' The grade text comes from the checked spec item, not from the rank
                        ' group. The 60-minute item gives 等級3, the 20-minute item 等級2 and その他 等級1.
                        ' So the その他 shape with the 20-minute spec gives その他, the separator, then
                        ' 等級2.
                        If Not _firePreventionSpecGroupCheckBox.CheckedItem Is Nothing Then
                            Dim unitFireSafetyFirePreventionSpecType As DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys) = _firePreventionSpecGroupCheckBox.CheckedItem.Tag
                            summary &= _summarySeparator
                            Select Case unitFireSafetyFirePreventionSpecType.Key
                                Case UnitFireSafetyFirePreventionSpecTypeKeys.特定防火設備_60分以上
                                    summary &= "等級3"
                                Case UnitFireSafetyFirePreventionSpecTypeKeys.防火設備_20分以上
                                    summary &= "等級2"
                                Case UnitFireSafetyFirePreventionSpecTypeKeys.その他
                                    summary &= "等級1"
                            End Select
                        End If
                End Select
            End If
        End If

        Return summary
    End Function

    '一時グループの取得
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        ' Builds a new document object on _document and returns a freshly added group from it, not
        ' the active document's group.
        Dim unitFireSafetyShape As New Belsara.DocumentObjects.DocumentUnitFireSafetyShape(_document)
        Return unitFireSafetyShape.Groups.Add
    End Function
#End Region

#Region "入力コントロールイベント関数"
    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        ' Turns all three groups off or back on. RefreshControlEnabled then overrides the rank and
        ' spec groups, which stay off unless その他 is the checked shape.
        Dim enabled As Boolean = Not CType(sender, CheckBox).Checked
        _shapeGroupCheckBox.Enabled = enabled
        _rankGroupCheckBox.Enabled = enabled
        _firePreventionSpecGroupCheckBox.Enabled = enabled
        RefreshControlEnabled()
    End Sub

    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ' Unchecking a rank passes 0, which disables every spec item.
        Dim rank As Integer = 0
        If e.Item.Checked = True Then
            rank = e.Item.Tag
        End If
        ReflectionRank(rank)
    End Sub

    Private Sub _shapeGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _shapeGroupCheckBox.CheckedChanged
        ' Picking a shape recomputes whether the rank and spec groups apply.
        RefreshControlEnabled()
    End Sub

#End Region

#Region "関連コントロールイベント関数"
    Private Sub RefreshControlEnabled()
        Dim enabled As Boolean = Not _notApplicableCheckBox.Checked
        Dim enabledItem As Boolean = False
        ' Looks only for the その他 item, and its check state alone decides enabledItem. Under 該当なし,
        ' enabledItem stays False.
        If _notApplicableCheckBox.Checked = False Then
            For Each item As CheckBox In _shapeGroupCheckBox.Items
                If CType(item.Tag, DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys)).Key <> UnitFireSafetyShapeTypeKeys.その他 Then Continue For
                enabledItem = item.Checked
                Exit For
            Next
        End If
        _rankGroupCheckBox.Enabled = enabledItem
        _firePreventionSpecGroupCheckBox.Enabled = enabledItem

        ' The current rank is reapplied so the spec items match it after the groups are
        ' re-enabled.
        Dim rank As Integer = 0
        If _rankGroupCheckBox.CheckedItem Is Nothing = False Then
            rank = CType(_rankGroupCheckBox.CheckedItem.Tag, Integer)
        End If
        ReflectionRank(rank)
    End Sub

    Private Sub ReflectionRank(ByVal rank As Integer)
        ' Skipped while the page is resetting, which leaves spec item enablement unchanged.
        If PageResetting = True Then Exit Sub
        With _firePreventionSpecGroupCheckBox
            For Each item As CheckBox In .Items
                ' At most one spec item ends up enabled. Rank 3 enables the 60-minute item, rank 2
                ' the 20-minute item and rank 1 the その他 item; any other value, including 0,
                ' disables all three.
                Select Case CType(item.Tag, DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys)).Key
                    Case UnitFireSafetyFirePreventionSpecTypeKeys.特定防火設備_60分以上
                        item.Enabled = rank = 3
                    Case UnitFireSafetyFirePreventionSpecTypeKeys.防火設備_20分以上
                        item.Enabled = rank = 2
                    Case UnitFireSafetyFirePreventionSpecTypeKeys.その他
                        item.Enabled = rank = 1
                End Select
            Next
            .Refresh()
        End With
    End Sub

    Private Sub _descriptionGroupBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
End Namespace
