Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' 長期・高齢者等配慮対策（共用廊下、共用階段、エレベーター）のページ
''' </summary>
Public Class LongTermOldPerson
    Inherits LongTermWorkPageFormBase

    '入力チェックボックスと格納キー（Tag なし：True を格納、Tag あり：その固定データキーを格納）
    Private _items As New Dictionary(Of CheckBox, DocumentLongTermOldPersonKeys)
    '一つのキーに二つの選択肢を持つ項目（勾配等、蹴込み）
    Private _slopeCheckGroupManager As New CheckGroupManager
    Private _riserCheckGroupManager As New CheckGroupManager

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        _displayItemKey = WorkPageKeys.長期_高齢者
        InitializeLongTermForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)
        InitializeLongTermColorSettings(New Control() {_displayItemHeaderLabel1}, Nothing)
        InitializeTabIndex(_workAreaPanel)

        '選択肢の表示名と値
        _slopeCheckBox1.Text = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Text
        ' Checkboxes whose Tag is set here store that Integer key instead of "True". SetData
        ' compares it with CInt(Tag) and StorePage writes it back with CStr(Tag), so both
        ' directions use the same number.
        _slopeCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Key)
        _slopeCheckBox2.Text = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Text
        _slopeCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Key)
        _riserCheckBox1.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Text
        _riserCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Key)
        _riserCheckBox2.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Text
        _riserCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Key)
        _formCheckBox1.Text = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Text
        _formCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Key)
        _elevatorUseCheckBox1.Text = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Text
        _elevatorUseCheckBox1.Tag = CInt(FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Key)
        _elevatorUseCheckBox2.Text = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Text
        _elevatorUseCheckBox2.Tag = CInt(FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Key)
        _elevatorSpecCheckBox1.Text = FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Text
        _elevatorSpecCheckBox1.Tag = CInt(FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Key)
        ' Each pair added to a manager shares one document key in _items below. Because both boxes
        ' would write to that same key, at most one value per pair can survive a store.
        _slopeCheckGroupManager.AddItem(_slopeCheckBox1)
        _slopeCheckGroupManager.AddItem(_slopeCheckBox2)
        _riserCheckGroupManager.AddItem(_riserCheckBox1)
        _riserCheckGroupManager.AddItem(_riserCheckBox2)

        ' The order of entries here is the order in which SetData and StorePage visit the boxes.
        ' The two slope boxes and the two riser boxes map to the same key on purpose.
        _items.Add(_noneCheckBox, DocumentLongTermOldPersonKeys.該当なし)
        _items.Add(_corridorNoneCheckBox, DocumentLongTermOldPersonKeys.共用廊下_該当なし)
        _items.Add(_corridorLawCheckBox, DocumentLongTermOldPersonKeys.共用廊下_基準法)
        _items.Add(_stairsNoneCheckBox, DocumentLongTermOldPersonKeys.共用階段_該当なし)
        _items.Add(_slopeCheckBox1, DocumentLongTermOldPersonKeys.共用階段_勾配等)
        ' Example: if _slopeCheckBox2 is checked, StorePage stores its Tag under 共用階段_勾配等. On
        ' reload, GetIntValue equals only that box's Tag, so _slopeCheckBox1 comes back unchecked.
        _items.Add(_slopeCheckBox2, DocumentLongTermOldPersonKeys.共用階段_勾配等)
        _items.Add(_riserCheckBox1, DocumentLongTermOldPersonKeys.共用階段_蹴込み)
        _items.Add(_riserCheckBox2, DocumentLongTermOldPersonKeys.共用階段_蹴込み)
        _items.Add(_formCheckBox1, DocumentLongTermOldPersonKeys.共用階段_形式等1)
        _items.Add(_stairsLawCheckBox, DocumentLongTermOldPersonKeys.共用階段_基準法)
        _items.Add(_stairsWidthCheckBox, DocumentLongTermOldPersonKeys.共用階段_有効幅員900mm以上)
        _items.Add(_elevatorNoneCheckBox, DocumentLongTermOldPersonKeys.エレベーター_該当なし)
        _items.Add(_elevatorUseCheckBox1, DocumentLongTermOldPersonKeys.エレベーター_利用1)
        _items.Add(_elevatorUseCheckBox2, DocumentLongTermOldPersonKeys.エレベーター_利用2)
        _items.Add(_elevatorSpecCheckBox1, DocumentLongTermOldPersonKeys.エレベーター_仕様1)
        _items.Add(_elevatorHallCheckBox, DocumentLongTermOldPersonKeys.エレベーター_ホールの広さ)

        '記載図書
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox4.Tag = DescriptionItemKeys.階段図
        _descriptionCheckBox5.Tag = DescriptionItemKeys.EV図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        root.SetHelpTopic(Me, HelpTopicIDs.長期高齢者等配慮対策等級_共用部分)
    End Sub

    '該当なしの選択に合わせて入力欄を切り替える
    Private Sub OnNoneCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _noneCheckBox.CheckedChanged, _corridorNoneCheckBox.CheckedChanged, _stairsNoneCheckBox.CheckedChanged, _elevatorNoneCheckBox.CheckedChanged
        ' The page-wide none box disables all three group boxes, and each section's own none box
        ' disables only its panel. Because one handler serves all four boxes, every state is
        ' recomputed on any change.
        _corridorGroupBox.Enabled = Not _noneCheckBox.Checked
        _stairsGroupBox.Enabled = Not _noneCheckBox.Checked
        _elevatorGroupBox.Enabled = Not _noneCheckBox.Checked
        _corridorPanel.Enabled = Not _corridorNoneCheckBox.Checked
        _stairsPanel.Enabled = Not _stairsNoneCheckBox.Checked
        _elevatorPanel.Enabled = Not _elevatorNoneCheckBox.Checked
    End Sub

    Protected Sub SetData()
        With _document.LongTermOldPerson
            For Each pair As KeyValuePair(Of CheckBox, DocumentLongTermOldPersonKeys) In _items
                ' A box without a Tag holds a plain flag, for example _noneCheckBox stored as
                ' "True". A box with a Tag is checked only when the stored integer equals its own
                ' key, so a missing value leaves both boxes of a pair unchecked.
                If pair.Key.Tag Is Nothing Then
                    pair.Key.Checked = .GetBoolValue(pair.Value)
                Else
                    pair.Key.Checked = (.GetIntValue(pair.Value) = CInt(pair.Key.Tag))
                End If
            Next
        End With
        ' The description panel's inputs are read from the same LongTermOldPerson object after the
        ' checkbox values.
        LoadDescription(_descriptionPanel, _document.LongTermOldPerson)
    End Sub

    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetData runs before ConnectDescription, so the panel is filled with the stored values
        ' first.
        SetData()
        ConnectDescription(_descriptionPanel)
    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' ReleaseDescription runs before SaveDescription, and the description values are written
        ' back to the document when the page closes.
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, _document.LongTermOldPerson)
    End Sub

    Public Overrides Sub StorePage()
        MyBase.StorePage()
        With _document.LongTermOldPerson
            ' チェックされた項目だけを格納する
            .Clear()
            For Each pair As KeyValuePair(Of CheckBox, DocumentLongTermOldPersonKeys) In _items
                If pair.Key.Checked Then
                    ' An untagged box stores "True", which matches GetBoolValue on reload, and a
                    ' tagged box stores its key as text, which matches GetIntValue.
                    .SetValue(pair.Value, If(pair.Key.Tag Is Nothing, "True", CStr(pair.Key.Tag)))
                End If
            Next
        End With
        ' SaveDescription writes into the same object that Clear has just emptied, so it must run
        ' after Clear and the loop or the description entries would be lost.
        SaveDescription(_descriptionPanel, _document.LongTermOldPerson)
    End Sub

End Class
End Namespace
