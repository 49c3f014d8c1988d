' Implements the data-entry page for formaldehyde measures on a dwelling unit's interior finishes
' and on the ceiling-space base materials of the room below. Each of the two areas has three
' linked selectors: a multi-select material group, a single-choice rank group and a single-choice
' emission-grade group. ReflectionRank keeps these consistent: rank and emission grade are usable
' only while 特定建材 is ticked in that area's materials, and only the emission grade matching the
' chosen rank stays enabled. SetData loads document values into the controls under PageResetting,
' so the checked-change handlers do not re-run ReflectionRank part way through. StorePage rebuilds
' the stored values from the controls, the register button checks for missing selections, and
' CreateDefaultSummary builds the summary text.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.ElTabelleUtilitys
Imports Belsara.UserControlObjects

Namespace ZALLALOR
Public Class UnitAirFormaldehyde
    Inherits UnitWorkPageFormBase

    Public Sub New()
        InitializeComponent()
    End Sub
    '----------------------------------------------------------------------------------
    'コンストラクタ
    '----------------------------------------------------------------------------------
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' The base constructor runs before InitializeComponent, so _root is already available when
        ' the page's document is picked on the next lines.
        MyBase.New(root, containerKeyValue)
        InitializeComponent()

        ' The document held here is used by SetData, StorePage and the description helpers. Those
        ' methods cast it to DocumentUnitAirFormaldehyde, so it must hold that type.
        ActiveUnitDocument = _root.ActiveDocument.UnitAirFormaldehyde

        'キーの設定
        _displayItemKey = WorkPageKeys.住戸_空気_ホルムアルデヒド

        'ユニットフォームの初期化
        MyBase.InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        '画面コントロール共通定義設定
        MyBase.InitializeControlDesignSettings(Me)

        ' Sets the X coordinate to minus the label's own width, which puts the label wholly left
        ' of the visible area while keeping its vertical position.
        _dummyLabel.Location = New Point(0 - _dummyLabel.Width, _dummyLabel.Top)   'ダミーをとりあえず隠す

        '記載図書
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' These Tag values are the keys the description helpers (LoadDescription, SaveDescription,
        ' ConnectDescription) pass between each control and the matching description entry of the
        ' document.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.建材表
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        ' Both material groups are non-exclusive, so several materials can be ticked at once. Each
        ' item's Tag is the fixed-data item itself, and SetData, StorePage and ReflectionRank look
        ' items up by that object.
        With _livingMaterialGroupCheckBox
            .Exclusive = False
            ' Every item created by AddItem is also added to _inputControls, so base-class
            ' handling of input controls covers each generated check box.
            For Each fi In FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes
                _inputControls.Add(.AddItem(fi.Text, fi))
            Next
            .Refresh()
        End With

        ' Uses the same material list as the living group. SetData and StorePage tell the two
        ' groups apart only by passing False instead of True to
        ' ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey.
        With _roofMaterialGroupCheckBox
            .Exclusive = False
            For Each fi In FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes
                _inputControls.Add(.AddItem(fi.Text, fi))
            Next
            .Refresh()
        End With

        ' Exclusive group whose item Tags are plain integers (3, 2, 1). ReflectionRank compares
        ' these integers with each emission grade, and StorePage writes the chosen integer as
        ' text.
        With _livingRankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            ' Setting the column limit to the item count (three here, two for the roof) lets every
            ' rank choice sit in its own column on one row.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' Exclusive emission-grade group. Its items are tagged with
        ' UnitAirFormaldehydeLivingRankTypes entries, and ReflectionRank enables each one only
        ' when the selected rank matches it.
        With _livingGroupCheckBox
            .Exclusive = True
            For Each fi In FixedDatas.UnitAirFormaldehydeLivingRankTypes
                _inputControls.Add(.AddItem(fi.Text, fi))
            Next
            .Refresh()
        End With

        ' The roof rank offers only ranks 3 and 2, matching the two emission grades (F4_等級3,
        ' F3_等級2) that ReflectionRank checks for the roof.
        With _roofRankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' Roof emission-grade group, filled from UnitAirFormaldehydeRoofRankTypes and gated by
        ' _roofRankGroupCheckBox in ReflectionRank.
        With _roofGroupCheckBox
            .Exclusive = True
            For Each fi In FixedDatas.UnitAirFormaldehydeRoofRankTypes
                _inputControls.Add(.AddItem(fi.Text, fi))
            Next
            .Refresh()
        End With

        ''内部の建材の選択状況から等級選択の可否を決定する。
        ReflectionRank()

        ' Links this page to the help topic for formaldehyde measures on interiors and ceiling
        ' spaces.
        root.SetHelpTopic(Me, HelpTopicIDs.ホルムアルデヒド対策_内装及び天井裏等)

    End Sub

    '----------------------------------------------------------------------------------
    'データをフォームに設定
    '----------------------------------------------------------------------------------
    Protected Sub SetData()
        ' Without both an active group and a unit document there is nothing to load, and the
        ' controls keep whatever they already show.
        If ActiveGroup Is Nothing OrElse ActiveUnitDocument Is Nothing Then Exit Sub
        ' While PageResetting is True, ReflectionRank returns at once. Setting Checked below
        ' raises CheckedChanged, so this stops enable and uncheck rules from running against
        ' half-loaded values. RefreshPage applies ReflectionRank after loading ends.
        PageResetting = True

        Dim keyValue As Integer
        Dim checkbox As CheckBox

        ' Every read below goes through the document's typed accessors. The ConvertFrom methods
        ' return None for fixed-data keys that have no stored item, and such items are skipped.
        With CType(ActiveUnitDocument, DocumentUnitAirFormaldehyde)

            'ルームの内装及び天井裏の天井又は壁の使用建材
            Dim specificMaterial As Boolean = False
            ' Loads the living material ticks and notes whether 特定建材 came back checked. That flag
            ' decides whether the emission grades are loaded at all.
            For Each fi In FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes
                checkbox = _livingMaterialGroupCheckBox.FindItemByTag(fi, False)
                If checkbox IsNot Nothing Then
                    Dim dataItemKey = .ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(fi.Key, True)
                    If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then
                        checkbox.Checked = .GetBoolValue(dataItemKey)
                        ' The two checks use the non-short-circuit And. Both operands are plain
                        ' Boolean reads, so the result is the same as with AndAlso.
                        If fi.Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 And checkbox.Checked Then specificMaterial = True

                    End If
                End If
            Next

            'ルームの天井又は壁の該当面積の等級
            keyValue = .GetIntValue(DocumentUnitAirFormaldehydeKeys.居室_等級)
            ' A stored rank of 0 or less means no rank. In that case the rank group is left as it
            ' is and no item is checked.
            If keyValue > 0 Then
                ' Finds the rank item by its integer Tag. For example, a stored value of 2 checks
                ' the "等級２" item, and a value with no matching item leaves the lookup as Nothing.
                checkbox = _livingRankGroupCheckBox.FindItemByTag(keyValue, True)
                If checkbox IsNot Nothing Then checkbox.Checked = True
            End If

            ' Emission grades are loaded only when 特定建材 is loaded checked, mirroring StorePage,
            ' which saves them only under the same condition.
            If specificMaterial Then
                'ルームの天井又は壁のホルムアルデヒド発散等級
                For Each fi In FixedDatas.UnitAirFormaldehydeLivingRankTypes
                    checkbox = _livingGroupCheckBox.FindItemByTag(fi, False)
                    If checkbox IsNot Nothing Then
                        ' Items whose key converts to None are skipped and keep their current
                        ' check state.
                        Dim dataItemKey = .ConvertFromUnitAirFormaldehydeLivingRankTypesKey(fi.Key)
                        If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then checkbox.Checked = .GetBoolValue(dataItemKey)
                    End If
                Next
            End If

            'ルームの直下階の居室で使用されている天井裏等の下地材等の使用建材
            specificMaterial = False
            For Each fi In FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes
                checkbox = _roofMaterialGroupCheckBox.FindItemByTag(fi, False)
                If checkbox IsNot Nothing Then
                    ' False selects the roof variant of the conversion for the same fixed material
                    ' key used by the living group above.
                    Dim dataItemKey = .ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(fi.Key, False)
                    If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then
                        checkbox.Checked = .GetBoolValue(dataItemKey)
                        If fi.Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 And checkbox.Checked Then specificMaterial = True
                    End If
                End If
            Next

            'ルームの直下階の居室で使用されている天井裏等の下地材等の該当面積の等級
            keyValue = .GetIntValue(DocumentUnitAirFormaldehydeKeys.天井裏_等級)
            ' Same rule as the living rank: a stored value of 0 or less leaves the roof rank group
            ' untouched.
            If keyValue > 0 Then
                checkbox = _roofRankGroupCheckBox.FindItemByTag(keyValue, True)
                If checkbox IsNot Nothing Then checkbox.Checked = True
            End If

            ' Roof emission grades load only when 特定建材 is checked among the roof materials.
            If specificMaterial Then
                'ルームの直下階の居室で使用されている天井裏等の下地材等のホルムアルデヒド発散等級
                For Each fi In FixedDatas.UnitAirFormaldehydeRoofRankTypes
                    checkbox = _roofGroupCheckBox.FindItemByTag(fi, False)
                    If checkbox IsNot Nothing Then
                        Dim dataItemKey = .ConvertFromUnitAirFormaldehydeRoofRankTypesKey(fi.Key)
                        If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then checkbox.Checked = .GetBoolValue(dataItemKey)
                    End If
                Next
            End If

            ' The ventilation option is read unconditionally here. ReflectionRank later unchecks
            ' it when the roof materials lack 特定建材.
            _ventilationCheckBox.Checked = .GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_措置方法)

            'その他の記載図書
            LoadDescription(_descriptionPanel, ActiveUnitDocument)

        End With
        ' Loading is finished. From here on, check changes run ReflectionRank normally.
        PageResetting = False

    End Sub

    '----------------------------------------------------------------------------------
    '画面更新
    '----------------------------------------------------------------------------------
    Public Overrides Sub RefreshPage()
        ' The base refresh runs first, and then SetData fills the controls from the document.
        MyBase.RefreshPage()
        '全データを設定
        SetData()

        ''内部の建材の選択状況から等級選択の可否を決定する。
        ReflectionRank()

        'その他の記載図書
        ConnectDescription(_descriptionPanel)

    End Sub

    '----------------------------------------------------------------------------------
    'ワークページを閉じる時
    '----------------------------------------------------------------------------------
    Public Overrides Sub WorkPageClosing()
        ' The description panel is released and then saved, so its current entries are written to
        ' the unit document as the page closes.
        MyBase.WorkPageClosing()
        'その他の記載図書
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    '----------------------------------------------------------------------------------
    'ページのリセット
    '----------------------------------------------------------------------------------
    Public Overrides Sub ResetPage()
        ' After the base reset, the enable and uncheck rules are applied before SaveControlValues
        ' records the starting values. The snapshot therefore reflects the states the rules allow.
        MyBase.ResetPage()
        ''内部の建材の選択状況から等級選択の可否を決定する。
        ReflectionRank()

        '最初に値を格納しておく
        SaveControlValues()

    End Sub

    '----------------------------------------------------------------------------------
    'ページを格納する時
    '----------------------------------------------------------------------------------
    Public Overrides Sub StorePage()
        ' When CancelStorePage is set, nothing is stored, including the base-class part.
        If CancelStorePage Then Exit Sub
        ' Control values are read from the controls into the document's destination group below.
        MyBase.StorePage()

        ' No destination group means there is no dictionary to write into, so the method stops
        ' after the base store.
        If ActiveUnitDocument Is Nothing OrElse ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub
        With CType(ActiveUnitDocument, DocumentUnitAirFormaldehyde)
            ' Clearing first means only values written below exist afterwards. An item unticked
            ' since the last store leaves no entry rather than a stale one.
            .DestGroup.DataDictionary.Clear()

            Dim checkbox As CheckBox
            Dim existsSpecificMaterial As Boolean = False
            Dim fi As DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys)
            'ルームの内装及び天井裏の天井又は壁の使用建材
            For Each checkbox In _livingMaterialGroupCheckBox.Items
                ' Only checked items are written, always as the text of True. An unchecked item is
                ' represented by the absence of its key.
                If checkbox.Checked Then
                    fi = CType(checkbox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys))
                    Dim dataItemKey = .ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(fi.Key, True)
                    ' The flag is set from the fixed key even when the conversion returns None. It
                    ' only gates whether the emission grades are stored.
                    If fi.Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 Then existsSpecificMaterial = True
                    If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then .SetValue(dataItemKey, checkbox.Checked.ToString)
                End If
            Next

            'ルームの天井又は壁の該当面積の等級
            If _livingRankGroupCheckBox.CheckedItem IsNot Nothing Then .SetValue(DocumentUnitAirFormaldehydeKeys.居室_等級, CType(_livingRankGroupCheckBox.CheckedItem.Tag, Integer).ToString())

            ' Emission grades are stored only when 特定建材 is ticked. Any grade still checked without
            ' it is not saved.
            If existsSpecificMaterial Then
                'ルームの天井又は壁のホルムアルデヒド発散等級
                For Each checkbox In _livingGroupCheckBox.Items
                    If checkbox.Checked Then
                        Dim lfi = CType(checkbox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys))
                        Dim dataItemKey = .ConvertFromUnitAirFormaldehydeLivingRankTypesKey(lfi.Key)
                        If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then .SetValue(dataItemKey, checkbox.Checked.ToString)
                    End If
                Next
            End If

            'ルームの直下階の居室で使用されている天井裏等の下地材等の使用建材
            existsSpecificMaterial = False
            For Each checkbox In _roofMaterialGroupCheckBox.Items
                If checkbox.Checked Then
                    fi = CType(checkbox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys))
                    Dim dataItemKey = .ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(fi.Key, False)
                    If fi.Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 Then existsSpecificMaterial = True
                    If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then .SetValue(dataItemKey, checkbox.Checked.ToString)
                End If
            Next
            'ルームの直下階の居室で使用されている天井裏等の下地材等の該当面積の等級
            If _roofRankGroupCheckBox.CheckedItem IsNot Nothing Then .SetValue(DocumentUnitAirFormaldehydeKeys.天井裏_等級, CType(_roofRankGroupCheckBox.CheckedItem.Tag, Integer).ToString())

            If existsSpecificMaterial Then
                'ルームの直下階の居室で使用されている天井裏等の下地材等のホルムアルデヒド発散等級
                For Each checkbox In _roofGroupCheckBox.Items
                    If checkbox.Checked Then
                        Dim rfi = CType(checkbox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys))
                        Dim dataItemKey = .ConvertFromUnitAirFormaldehydeRoofRankTypesKey(rfi.Key)
                        If dataItemKey <> DocumentUnitAirFormaldehydeKeys.None Then .SetValue(dataItemKey, checkbox.Checked.ToString)
                    End If
                Next
            End If

            ' Stored as Boolean.TrueString only when ticked. Otherwise the key stays absent after
            ' the Clear above.
            If _ventilationCheckBox.Checked Then .SetValue(DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_措置方法, Boolean.TrueString)

            'その他の記載図書
            SaveDescription(_descriptionPanel, ActiveUnitDocument)
        End With
    End Sub

    '登録ボタンの処理
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        '使用建材チェック
        Dim chkFlg As Boolean = False
        ' Living materials are checked first. The scan sets chkFlg when 特定建材 is among the ticked
        ' items, and ticks on other materials do not affect it.
        For Each childCheckBox In _livingMaterialGroupCheckBox.Items
            If childCheckBox.Checked Then

                Select Case DirectCast(childCheckBox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, _
                            UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key
                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                    chkFlg = True
                End Select

            End If
        Next
        Dim chkStr As String = ""
        If chkFlg Then
            ' The rank is required before the emission grade, so at most one message is produced
            ' for the living area. It names the first missing selection.
            If _livingRankGroupCheckBox.CheckedItem Is Nothing Then
                chkStr = "『居室の内装の仕上げ材』に特定建材を使用している場合は" & _
                            vbCrLf & "等級を選択してください。"
            ElseIf _livingGroupCheckBox.CheckedItem Is Nothing Then
                chkStr = "『居室の内装の仕上げ材』に特定建材を使用している場合は" & _
                            vbCrLf & "ホルムアルデヒド発散等級を選択してください。"
            End If
        End If
        '使用建材チェック
        If chkStr.Length = 0 Then
            ' The roof area is checked only when the living area produced no message, so the user
            ' sees at most one message per click.
            chkFlg = False
            For Each childCheckBox In _roofMaterialGroupCheckBox.Items
                If childCheckBox.Checked Then

                    Select Case DirectCast(childCheckBox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, _
                                UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                        chkFlg = True
                    End Select

                End If
            Next

            ' Same order as the living check: missing roof rank first, then missing roof emission
            ' grade.
            If chkFlg Then
                If _roofRankGroupCheckBox.CheckedItem Is Nothing Then
                    chkStr = "『天井裏等の下地材等』に特定建材を使用している場合は" & _
                                vbCrLf & "等級を選択してください。"
                ElseIf _roofGroupCheckBox.CheckedItem Is Nothing Then
                    chkStr = "『天井裏等の下地材等』に特定建材を使用している場合は" & _
                                vbCrLf & "ホルムアルデヒド発散等級を選択してください。"
                End If
            End If
        End If
        ' Any message blocks registration: the warning is shown and the base register handler is
        ' not called.
        If chkStr.Length > 0 Then
            MessageBox.Show(chkStr, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Reached only when neither area has 特定建材 without both rank and emission grade selected.
        MyBase.RegistButtonClickEvent(sender, e)
    End Sub

    '代表値、概要の作成
    Protected Overrides Function CreateDefaultSummary() As String
        ' Parts are joined with _summarySeparator, placed only before a part when summary already
        ' has text, so the result never starts with a separator.
        Dim summary As String = ""

        'ルームの内装及び天井裏の天井又は壁の使用建材
        Dim checkRoom As Boolean = False
        ' These flags merge both material groups, so a material ticked in either or both areas
        ' appears once in the summary.
        Dim seizaiOption As Boolean = False
        Dim tokuteiOption As Boolean = False
        Dim othersOption As Boolean = False
        For Each checkbox In _livingMaterialGroupCheckBox.Items
            If checkbox.Checked Then
                Select Case DirectCast(checkbox.Tag, _
                        DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.製材等
                        seizaiOption = True
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                        tokuteiOption = True
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.その他の建材
                        othersOption = True
                End Select
            End If
        Next

        'ルームの直下階の居室で使用されている天井裏の使用建材
        For Each checkbox In _roofMaterialGroupCheckBox.Items
            If checkbox.Checked Then
                Select Case DirectCast(checkbox.Tag, _
                        DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.製材等
                        seizaiOption = True
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                        tokuteiOption = True
                    Case UnitAirFormaldehydeInteriorMaterialTypeKeys.その他の建材
                        othersOption = True
                End Select
            End If
        Next

        ' Material parts always appear in the fixed order 製材, 特定, その他, whatever order the items
        ' were ticked in.
        If seizaiOption Then summary = summary & If(summary.Length > 0, _summarySeparator, "") & "製材"
        If tokuteiOption Then summary = summary & If(summary.Length > 0, _summarySeparator, "") & "特定"
        If othersOption Then summary = summary & If(summary.Length > 0, _summarySeparator, "") & "その他"

        checkRoom = False
        ' Skips the scan when nothing is ticked in the living materials, leaving checkRoom False
        ' so "内装該当なし" is added.
        If _livingMaterialGroupCheckBox.CheckedItem IsNot Nothing Then
            For Each checkbox In _livingMaterialGroupCheckBox.Items
                '居室の内装及び天井裏の仕上げ材の評価
                '建材：特定建材の場合
                If checkbox.Checked AndAlso DirectCast(checkbox.Tag, _
                                DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, _
                                UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 Then
                    ' With 特定建材 ticked but no emission grade chosen, the loop ends without setting
                    ' checkRoom, so the summary falls back to "内装該当なし".
                    If _livingGroupCheckBox.CheckedItem Is Nothing Then Exit For
                    checkRoom = True
                    'ユーザーが選択 (等級） ＝ ”F4 等級3”の場合： 内装3
                    'ユーザーが選択 (等級） ＝ ”F3 等級2”の場合： 内装2
                    'ユーザーが選択 (等級） ＝"F2 等級1”の場合： 内装1
                    With DirectCast(_livingGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys))
                        ' Example: living ticks 製材等 and 特定建材 with grade F3_等級2, roof has nothing
                        ' ticked and ventilation is off. The result is "製材", "特定", "内装2" and
                        ' "天井裏該当なし", joined by the separator.
                        Select Case .Key
                            Case UnitAirFormaldehydeLivingRankTypeKeys.F4_等級3
                                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "内装3"
                            Case UnitAirFormaldehydeLivingRankTypeKeys.F3_等級2
                                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "内装2"
                            Case UnitAirFormaldehydeLivingRankTypeKeys.F2_等級1
                                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "内装1"
                        End Select
                    End With
                    ' Only one living grade part is added, because the loop stops at the first
                    ' ticked 特定建材 item.
                    Exit For
                End If
            Next
        End If
        ' Also reached when the living materials are ticked but 特定建材 is not among them.
        If checkRoom = False Then
            '：該当なし
            summary = summary & If(summary.Length > 0, _summarySeparator, "") & "内装該当なし"
        End If

        '天井等　使用建材　
        checkRoom = False
        ' The roof scan follows the living one. With 特定建材 and a roof emission grade it adds 天井裏3
        ' or 天井裏2, and otherwise it adds "天井裏該当なし".
        If _roofMaterialGroupCheckBox.CheckedItem IsNot Nothing Then
            For Each checkbox In _roofMaterialGroupCheckBox.Items
                '居室の内装及び天井裏の仕上げ材の評価
                '建材：特定建材の場合
                If checkbox.Checked AndAlso DirectCast(checkbox.Tag, _
                                DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, _
                                UnitAirFormaldehydeInteriorMaterialTypeKeys)).Key = UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材 Then
                    ' A missing roof emission grade ends the scan with checkRoom False, which
                    ' gives the "該当なし" text below.
                    If _roofGroupCheckBox.CheckedItem Is Nothing Then Exit For
                    checkRoom = True
                    'ユーザーが選択 (等級） ＝ ”F4 等級3”の場合： 内装3：
                    'ユーザーが選択 (等級） ＝ ”F3 等級2”の場合： 内装2
                    With DirectCast(_roofGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys))
                        Select Case .Key
                            Case UnitAirFormaldehydeRoofRankTypeKeys.F4_等級3
                                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "天井裏3"
                            Case UnitAirFormaldehydeRoofRankTypeKeys.F3_等級2
                                summary = summary & If(summary.Length > 0, _summarySeparator, "") & "天井裏2"
                        End Select
                    End With
                    Exit For
                End If
            Next
        End If
        ' Exactly one roof part, either a grade or "該当なし", is added on every call.
        If checkRoom = False Then
            '：該当なし
            summary = summary & If(summary.Length > 0, _summarySeparator, "") & "天井裏該当なし"
        End If

        ' The ventilation part is added last, and only when its check box is ticked.
        If _ventilationCheckBox.Checked Then summary = summary & If(summary.Length > 0, _summarySeparator, "") & "換気・気密"

        Return summary
    End Function

    '----------------------------------------------------------------------------------
    '仮グループの取得(仮ルームのグループ)
    '----------------------------------------------------------------------------------
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        ' Builds a fresh document wrapper over _document and returns a newly added group for it to
        ' use as the temporary group.
        Dim unitAirFormaldehydeDoc As New DocumentUnitAirFormaldehyde(_document)
        Return unitAirFormaldehydeDoc.Groups.Add()
    End Function


#Region "内部建材の選択状況から等級選択の可否の決定"


    '居室の内装及び天井裏の仕上げ材に
    Private Sub MaterialGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _livingMaterialGroupCheckBox.CheckedChanged, _roofMaterialGroupCheckBox.CheckedChanged
        ' Any tick change in either material group re-applies the rules for both areas, because
        ' ReflectionRank always handles both.
        ReflectionRank()
    End Sub

    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _livingRankGroupCheckBox.CheckedChanged, _roofRankGroupCheckBox.CheckedChanged
        ' A rank change changes which emission grade is enabled, so the rules are re-applied. The
        ' emission-grade groups have no handler of their own here.
        ReflectionRank()
    End Sub

    '内部の建材の選択状況から等級選択の可否を決定する。
    Private Sub ReflectionRank()
        ' Skipped while SetData is loading controls, and RefreshPage calls this method again once
        ' loading is done.
        If PageResetting Then Exit Sub
        '居室
        Dim chk As Boolean = False
        ' chk becomes True only when the 特定建材 item itself is checked. The CheckedItem test skips
        ' the lookup when no material is ticked at all.
        If _livingMaterialGroupCheckBox.CheckedItem IsNot Nothing Then
            Dim checkBox = _livingMaterialGroupCheckBox.FindItemByTag(FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes(UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材), False)
            If checkBox IsNot Nothing AndAlso checkBox.Checked Then chk = True
        End If

        Dim lc As Integer = 0
        ' The rank is read before the rank group may be unchecked below. When chk is False the
        ' emission items end up disabled whatever lc holds.
        If _livingRankGroupCheckBox.CheckedItem IsNot Nothing Then lc = CType(_livingRankGroupCheckBox.CheckedItem.Tag, Integer)
        '等級Gb
        With _livingRankGroupCheckBox

            ' Rank selection is allowed only with 特定建材 ticked. Otherwise the group is disabled and
            ' its choice cleared, so StorePage saves no living rank.
            .Enabled = chk

            ' Not and And here act as Boolean operators on two plain Boolean operands, so this is
            ' True exactly when chk is False and a rank is checked.
            If Not chk And Not _livingRankGroupCheckBox.CheckedItem Is Nothing Then
                _livingRankGroupCheckBox.CheckedItem.Checked = False
            End If
        End With

        'ホルムアルデヒド発散等級
        With _livingGroupCheckBox
            'GBの状態をRANK(等級)によって使用可不可の設定をする。
            .Enabled = chk
            ' Each emission item is enabled only when its grade matches the chosen rank. For
            ' example, rank 2 (lc = 2) enables only F3_等級2, while F4_等級3 and F2_等級1 are disabled.
            For Each checkBox In .Items
                'Fxxを取り出し
                Select Case CType(checkBox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys)).Key
                    Case UnitAirFormaldehydeLivingRankTypeKeys.F4_等級3
                        checkBox.Enabled = ((lc = 3) And chk)
                    Case UnitAirFormaldehydeLivingRankTypeKeys.F3_等級2
                        checkBox.Enabled = ((lc = 2) And chk)
                    Case UnitAirFormaldehydeLivingRankTypeKeys.F2_等級1
                        checkBox.Enabled = ((lc = 1) And chk)
                End Select
                '選択不可の場合はデフォルトをFalse
                If checkBox.Enabled = False And checkBox.Checked Then checkBox.Checked = False
            Next
        End With


        '天井等
        chk = False
        ' chk is recomputed from the roof materials alone, so the roof controls and the
        ' ventilation option ignore the living result.
        If _roofMaterialGroupCheckBox.CheckedItem IsNot Nothing Then
            Dim checkBox = _roofMaterialGroupCheckBox.FindItemByTag(FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes(UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材), False)
            If checkBox IsNot Nothing AndAlso checkBox.Checked Then chk = True
        End If

        Dim rc As Integer = 0
        ' rc holds 3, 2 or 0, and only the two roof grades F4_等級3 and F3_等級2 are tested against
        ' it.
        If _roofRankGroupCheckBox.CheckedItem IsNot Nothing Then rc = CType(_roofRankGroupCheckBox.CheckedItem.Tag, Integer)
        '等級Gb
        With _roofRankGroupCheckBox

            .Enabled = chk

            If Not chk And Not _roofRankGroupCheckBox.CheckedItem Is Nothing Then
                _roofRankGroupCheckBox.CheckedItem.Checked = False
            End If
        End With

        'ホルムアルデヒド発散等級
        With _roofGroupCheckBox
            'GBの状態をRANK(等級)によって使用可不可の設定をする。
            .Enabled = chk
            ' Same rule as the living grades. For example, rc = 3 enables only F4_等級3, and rc = 0
            ' disables both roof items.
            For Each checkBox In .Items
                'Fxxを取り出し
                Select Case CType(checkBox.Tag, DataFixedKeyObjectItem(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys)).Key
                    Case UnitAirFormaldehydeRoofRankTypeKeys.F4_等級3
                        checkBox.Enabled = ((rc = 3) And chk)
                    Case UnitAirFormaldehydeRoofRankTypeKeys.F3_等級2
                        checkBox.Enabled = ((rc = 2) And chk)
                End Select
                '選択不可の場合はデフォルトをFalse
                If checkBox.Enabled = False And checkBox.Checked Then checkBox.Checked = False
            Next
        End With

        ' Ventilation follows the roof 特定建材 state: it is enabled with it and unchecked without it,
        ' so StorePage never saves ventilation without roof 特定建材.
        _ventilationLabel.Enabled = chk
        _ventilationCheckBox.Enabled = chk
        If Not chk Then _ventilationCheckBox.Checked = False

    End Sub

    Private Sub _livingMaterialGroupCheckBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _livingMaterialGroupCheckBox.Resize
        ' Keeps the label right-aligned 10 pixels inside the group's right edge and level with its
        ' top whenever the group is resized.
        _multiSelectableLabel.Location = New Point(_livingMaterialGroupCheckBox.Right - _multiSelectableLabel.Width - 10, _livingMaterialGroupCheckBox.Top)
    End Sub
    ''' <summary>
    ''' Same placement rule for the roof material group's label.
    ''' </summary>
    Private Sub _roofMaterialGroupCheckBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roofMaterialGroupCheckBox.Resize
        _multiSelectableLabel2.Location = New Point(_roofMaterialGroupCheckBox.Right - _multiSelectableLabel2.Width - 10, _roofMaterialGroupCheckBox.Top)
    End Sub

#End Region

End Class
End Namespace
