' A work page that edits a dwelling unit's fire sensor and alarm settings: a rank from 1 to 4, the
' sensor type, the sensor location, two compliance checks, an alarm-location check and an
' acoustic-spec choice. The constructor fills the choice groups from FixedDatas and registers
' every created checkbox in _inputControls. ReflectionRank reshapes the page whenever the rank
' changes: it sets which location is enabled, the check texts, the alarm-location entry and the
' acoustic options offered. RefreshPage loads document values into the controls through SetData,
' StorePage writes them back, and CreateDefaultSummary builds a short text from the current
' selection.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections

Namespace ZALLALOR
Public Class UnitFireSensorAlarm

#Region " コンストラクタ "

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks>デザイナで内部的に使用</remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root">ルートオブジェクト</param>
    ''' <param name="containerKeyValue">ページキー値</param>
    Public Sub New(ByVal root As Root, _
                   ByVal containerKeyValue As WorkPageContainerKeys, _
                   Optional ByVal titleText As String = "")
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The page edits the active document's UnitFireSensorAlarm part, and _displayItemKey picks
        ' the fixed display entry whose Note is passed to InitializeUnitForm.
        ActiveUnitDocument = _root.ActiveDocument.UnitFireSensorAlarm
        _displayItemKey = WorkPageKeys.住戸_火災_感知警報_自住戸

        '帳票項目
        Me.InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, _workareaPanel)

        Me.InitializeControlDesignSettings(Me)

        '自動スクロール制御用ダミーコントロールの移動
        _dummyLabel.Location = New Point(-_dummyLabel.Width, _dummyLabel.Top)

        '記載図書
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each tag names the description item the control stands for, so LoadDescription,
        ' SaveDescription and ConnectDescription can map controls to document entries.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        '等級
        With Me._rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            '項目を設定
            '等級4
            _inputControls.Add(.AddItem("等級４", 4))
            '等級3
            _inputControls.Add(.AddItem("等級３", 3))
            '等級2
            _inputControls.Add(.AddItem("等級２", 2))
            '等級1
            _inputControls.Add(.AddItem("等級１", 1))
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        '種別
        With Me._typeGroupCheckBox
            .Exclusive = True
            '項目を設定
            Dim fkItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorAlarmTypes, Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys)
            ' The whole fixed item, not just its key, becomes the checkbox Tag, so later code
            ' casts Tag back to this generic type to read Key.
            For Each fkItem In FixedDatas.UnitFireSensorAlarmTypes
                _inputControls.Add(.AddItem(fkItem.Text, fkItem))
            Next
            .Refresh()
        End With

        '設置場所
        With Me._locationGroupCheckBox
            .Exclusive = True
            '項目を設定
            Dim locationItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorLocationTypes, Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys)
            For Each locationItem In FixedDatas.UnitFireSensorLocationTypes
                _inputControls.Add(.AddItem(locationItem.Text, locationItem))
            Next
            .Refresh()
        End With

        '感知警報の等級と種類以外をtrue,falseチェックする項目の設置場所
        Me._typeGroupCheckBox.RowMode = True
        Me._alarmSpecGroupCheckBox.RowMode = True
        Me._locationGroupCheckBox.RowMode = True

        '等級でそれ以外の値を反映する
        Me.ReflectionRank(0)

        'ヘルプトピックを設定する
        root.SetHelpTopic(Me, HelpTopicIDs.感知警報装置設置等級_自住戸火災時)
    End Sub

    Public Overrides Sub ResetPage()
        '基底クラスの処理
        MyBase.ResetPage()
        ' ReflectionRank returns at once while PageResetting is set, so this call only resets the
        ' rank-dependent layout if that flag is clear after the base reset.
        ReflectionRank(0)
    End Sub


    '''<summary>表示データのセット</summary>
    '''<remarks></remarks>
    Protected Sub SetData()
        ' Nothing is loaded unless both an active group and an active unit document exist.
        If Not Me.ActiveGroup Is Nothing AndAlso Not Me.ActiveUnitDocument Is Nothing Then
            Dim ds As DocumentUnitFireSensorAlarm = CType(Me.ActiveUnitDocument, DocumentUnitFireSensorAlarm)
            ' A rank of 0 or below means none was stored, so no rank item is checked.
            Dim iRank As Integer = ds.GetIntValue(DocumentUnitFireAlarmKeys.等級)
            If (iRank > 0) Then
                Dim chkRank As CheckBox = _rankGroupCheckBox.FindItemByTag(iRank, True)
                If chkRank IsNot Nothing Then chkRank.Checked = True
            End If

            ' Type values are stored as strings; TryParse leaves dt False for a missing or
            ' non-boolean value, so such an option shows unchecked. Keys that map to None are
            ' skipped and keep their current state.
            For Each fkItem As DataFixedKeyObjectItem(Of UnitFireSensorAlarmTypes, UnitFireSensorAlarmTypeKeys) _
             In FixedDatas.UnitFireSensorAlarmTypes
                Dim chkType As CheckBox = _typeGroupCheckBox.FindItemByTag(fkItem, False)
                If chkType IsNot Nothing Then
                    Dim dt As Boolean = False
                    Dim dKey As DocumentUnitFireAlarmKeys = _
                        ds.ConvertFromUnitFireSensorAlarmTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        Boolean.TryParse(ds.GetValue(dKey), dt)
                        chkType.Checked = dt
                    End If
                End If
            Next

            ' Same read pattern for locations. Only the item matching the rank is enabled, but
            ' stored values are applied to all items, enabled or not.
            For Each fkItem As DataFixedKeyObjectItem(Of UnitFireSensorLocationTypes, UnitFireSensorLocationTypeKeys) _
             In FixedDatas.UnitFireSensorLocationTypes
                Dim chkLocation As CheckBox = _locationGroupCheckBox.FindItemByTag(fkItem, False)
                If chkLocation IsNot Nothing Then
                    Dim dt As Boolean = False
                    Dim dKey As DocumentUnitFireAlarmKeys = _
                        ds.ConvertFromUnitFireSensorLocationTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        Boolean.TryParse(ds.GetValue(dKey), dt)
                        chkLocation.Checked = dt
                    End If
                End If
            Next

            _sensitivityCheckBox.Checked = ds.GetBoolValue(DocumentUnitFireAlarmKeys.感知_種類感度)
            _sensorPositionCheckBox.Checked = ds.GetBoolValue(DocumentUnitFireAlarmKeys.感知_取付位置)

            Dim livingDt As DocumentUnitFireAlarmKeys = DocumentUnitFireAlarmKeys.None

            ' Picks which document key feeds the alarm-location check, following the same rank
            ' split ReflectionRank uses for its tag. For example, rank 3 reads 住戸内に設置. With rank 0
            ' the key stays None and the check is left untouched.
            Select Case iRank
                Case 4
                    livingDt = DocumentUnitFireAlarmKeys.警報_設置場所_居室のある各階設置
                Case 2, 3
                    livingDt = DocumentUnitFireAlarmKeys.警報_設置場所_住戸内に設置
                Case 1
                    livingDt = DocumentUnitFireAlarmKeys.警報_設置場所_設置なし
            End Select

            If livingDt <> DocumentUnitFireAlarmKeys.None Then
                _livingCheckBox.Checked = ds.GetBoolValue(livingDt)
            End If

            ' The acoustic items are rebuilt per rank by ReflectionRank, so only options offered
            ' for the current rank can be found here. A stored key without a matching item is not
            ' shown.
            For Each fkItem As DataFixedKeyObjectItem(Of UnitFireAlarmSpecTypes, UnitFireAlarmSpecTypeKeys) _
            In FixedDatas.UnitFireAlarmSpecTypes
                Dim chkAlarmSpec As CheckBox = _alarmSpecGroupCheckBox.FindItemByTag(fkItem, False)
                If chkAlarmSpec IsNot Nothing Then
                    Dim dt As Boolean = False
                    Dim dKey As DocumentUnitFireAlarmKeys = _
                        ds.ConvertFromUnitFireAlarmSpecTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        Boolean.TryParse(ds.GetValue(dKey), dt)
                        chkAlarmSpec.Checked = dt
                    End If
                End If
            Next

            '記載図書読込み
            Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

            ds = Nothing
        End If
    End Sub

    '''<summary>データを表示する</summary>
    '''<remarks></remarks>
    Public Overrides Sub RefreshPage()
        '基底クラスの処理
        MyBase.RefreshPage()

        '表示を更新
        SetData()

        '記載図書
        Me.ConnectDescription(Me._descriptionPanel)
    End Sub


    ''' <summary>ワークページを閉じる</summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)
    End Sub

    ''' <summary>入力データをエンティティに書き戻す</summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        ' When CancelStorePage is set, neither the base store nor any write happens.
        If Me.CancelStorePage Then
            Exit Sub
        End If

        '基底クラスの処理
        MyBase.StorePage()

        If Me.ActiveUnitDocument IsNot Nothing AndAlso Me.ActiveUnitDocument.DestGroup IsNot Nothing Then
            Dim ds As DocumentUnitFireSensorAlarm = CType(Me.ActiveUnitDocument, DocumentUnitFireSensorAlarm)
            ' Clearing first makes each save a fresh set: only the rank and the options checked
            ' now are written, each as "True", and unchecked options simply have no entry.
            ds.DestGroup.DataDictionary.Clear()

            '等級
            If Not Me._rankGroupCheckBox.CheckedItem Is Nothing Then
                ' The Tag is the integer given at AddItem, so "4" is stored for 等級４.
                Dim iRank As Integer = CInt(Me._rankGroupCheckBox.CheckedItem.Tag)
                ds.SetValue(DocumentUnitFireAlarmKeys.等級, iRank.ToString)
            End If

            Dim dKey As DocumentUnitFireAlarmKeys
            ' Each checked type is cast back to its fixed item, and its key is mapped to a
            ' document key. A None mapping writes nothing.
            For Each chk As CheckBox In Me._typeGroupCheckBox.Items
                If chk.Checked Then
                    Dim fkItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorAlarmTypes, Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys) = CType(chk.Tag, Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorAlarmTypes, Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys))
                    dKey = ds.ConvertFromUnitFireSensorAlarmTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        ds.SetValue(dKey, "True")
                    End If
                End If
            Next

            For Each chk As CheckBox In Me._locationGroupCheckBox.Items
                If chk.Checked Then
                    Dim fkItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorLocationTypes, Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys) = CType(chk.Tag, Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireSensorLocationTypes, Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys))
                    dKey = ds.ConvertFromUnitFireSensorLocationTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        ds.SetValue(dKey, "True")
                    End If
                End If
            Next

            If Me._sensitivityCheckBox.Checked Then
                ds.SetValue(DocumentUnitFireAlarmKeys.感知_種類感度, "True")
            End If

            If Me._sensorPositionCheckBox.Checked Then
                ds.SetValue(DocumentUnitFireAlarmKeys.感知_取付位置, "True")
            End If

            ' The tag was set by ReflectionRank for the current rank, so the stored key depends on
            ' it. Rank 4 stores 居室のある各階に設置, ranks 2 and 3 store 住戸内に設置, and any other rank stores
            ' 設置なし. Unlike the loops, the mapped key is not checked against None here.
            If Me._livingCheckBox.Checked Then
                Dim locationKey As UnitFireAlarmLocationTypeKeys = CType(Me._livingCheckBox.Tag, DataFixedKeyObjectItem(Of UnitFireAlarmLocationTypes, UnitFireAlarmLocationTypeKeys)).Key
                ds.SetValue(ds.ConvertFromUnitFireAlarmLocationTypesKey(locationKey), "True")
            End If

            ' Only the acoustic items ReflectionRank built for the current rank can be checked and
            ' stored.
            For Each chk As CheckBox In Me._alarmSpecGroupCheckBox.Items
                If chk.Checked Then
                    Dim fkItem As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireAlarmSpecTypes, Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys) = CType(chk.Tag, Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireAlarmSpecTypes, Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys))
                    dKey = ds.ConvertFromUnitFireAlarmSpecTypesKey(fkItem.Key)
                    If dKey <> DocumentUnitFireAlarmKeys.None Then
                        ds.SetValue(dKey, "True")
                    End If
                End If
            Next

            '記載図書保存
            Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

            ds = Nothing
        End If
    End Sub

#End Region

#Region " 固有のイベントプロシージャ "

#Region " サマリのデフォルト作成 "

    ''' <summary>サマリのデフォルト文字列を作成する</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreateDefaultSummary() As String
        ' Pieces are appended in order (rank, type, no-alarm note, acoustic spec), and
        ' _summarySeparator is added only when text already precedes. For rank 4, 自動火災報知設備 and the
        ' 70dB/150㎡ spec, the result is "等級4", separator, "自火報等", separator, "70dB以上、150㎡毎".
        Dim retStr As String = ""

        Dim rank As Integer = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            rank = CInt(Me._rankGroupCheckBox.CheckedItem.Tag)
        End If

        If rank > 0 Then
            retStr = "等級" & rank.ToString
        End If

        ' A type key not listed below adds only the separator.
        If Me._typeGroupCheckBox.CheckedItem IsNot Nothing Then
            Dim checkType As DataFixedKeyObjectItem(Of UnitFireSensorAlarmTypes, UnitFireSensorAlarmTypeKeys) = CType(Me._typeGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of UnitFireSensorAlarmTypes, UnitFireSensorAlarmTypeKeys))
            If retStr.Length > 0 Then
                retStr &= Me._summarySeparator
            End If
            Select Case checkType.Key
                Case UnitFireSensorAlarmTypeKeys.自動火災報知設備
                    retStr &= "自火報等"
                Case UnitFireSensorAlarmTypeKeys.住宅用防災警報器_ネットワーク
                    retStr &= "住警器(ネットワーク)"
                Case UnitFireSensorAlarmTypeKeys.住宅用防災警報器
                    retStr &= "住警器等"
                Case UnitFireSensorAlarmTypeKeys.住宅用防災報知設備
                    retStr &= "住報知設備等"
            End Select
        End If

        ' "警報なし" appears only when rank 1 is selected and the alarm-location check is ticked,
        ' which is when its tag is the 設置なし entry.
        If Me._livingCheckBox.Checked AndAlso rank = 1 Then
            If retStr.Length > 0 Then
                retStr &= Me._summarySeparator
            End If
            retStr &= "警報なし"
        End If

        If Me._alarmSpecGroupCheckBox.CheckedItem IsNot Nothing Then
            If retStr.Length > 0 Then
                retStr &= Me._summarySeparator
            End If
            Dim checkSpecType As DataFixedKeyObjectItem(Of UnitFireAlarmSpecTypes, UnitFireAlarmSpecTypeKeys) = CType(Me._alarmSpecGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of UnitFireAlarmSpecTypes, UnitFireAlarmSpecTypeKeys))
            Select Case checkSpecType.Key
                Case UnitFireAlarmSpecTypeKeys.警報音70dB150m2毎
                    retStr &= "70dB以上、150㎡毎"
                Case UnitFireAlarmSpecTypeKeys.警報音85dB350m2毎
                    retStr &= "85dB以上、350㎡毎"
                Case UnitFireAlarmSpecTypeKeys.警報音70dB以上
                    retStr &= "70dB以上"
                Case UnitFireAlarmSpecTypeKeys.その他
                    retStr &= "その他"
            End Select
        End If
        Return retStr
    End Function

#End Region

#Region " 一時グループの作成 "

    ''' <summary>一時グループの作成</summary>
    ''' <returns>一時グループ</returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        ' The temporary group belongs to a new fire-alarm document built around the current
        ' _document.
        Dim doc As DocumentUnitFireSensorAlarm = New DocumentUnitFireSensorAlarm(Me._document)
        Return doc.Groups.Add()
    End Function

#End Region

#Region " 登録ボタン "

    '''<summary>登録ボタン</summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.RegistButtonClickEvent(sender, e)
    End Sub

#End Region

#Region " キャンセルボタン "

    '''<summary>キャンセルボタン</summary>
    Protected Overrides Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CancelButtonClickEvent(sender, e)
    End Sub

#End Region

#Region " ランクチェックの判定時移動 "

    ''' <summary>
    ''' e.Item is the item whose state changed; unchecking it passes 0, which returns the page to
    ''' the no-rank layout. Checking 等級３ passes 3.
    ''' </summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) _
    Handles _rankGroupCheckBox.CheckedChanged
        Dim rank As Integer = 0
        If e.Item.Checked Then
            rank = CInt(e.Item.Tag)
        End If
        ReflectionRank(rank)
    End Sub

    Private Sub ReflectionRank(ByVal rank As Integer)

        ' Rank-driven changes are skipped while the page is resetting.
        If Me.PageResetting Then Exit Sub

        '設置場所
        Dim locationKey As UnitFireSensorLocationTypeKeys = UnitFireSensorLocationTypeKeys.None
        ' Ranks 3 and 4 map to 寝室居室台所階段, rank 2 to 寝室台所, rank 1 to 消防法に定める場所, and any other rank
        ' leaves None.
        Select Case rank
            Case 3, 4
                locationKey = UnitFireSensorLocationTypeKeys.寝室居室台所階段
            Case 2
                locationKey = UnitFireSensorLocationTypeKeys.寝室台所
            Case 1
                locationKey = UnitFireSensorLocationTypeKeys.消防法に定める場所
        End Select
        With Me._locationGroupCheckBox
            Dim chk As CheckBox
            For Each chk In .Items
                ' Only the location item whose key matches is enabled. Check states are not
                ' changed here, so an earlier check on a now-disabled item stays as it was.
                If CType(chk.Tag, DataFixedKeyObjectItem(Of UnitFireSensorLocationTypes, UnitFireSensorLocationTypeKeys)).Key = locationKey Then
                    chk.Enabled = True
                Else
                    chk.Enabled = False
                End If
            Next
        End With

        '判断基準
        If rank >= 2 Then
            Me._sensitivityCheckBox.Text = "種別及び感度の基準に適合している"
        Else
            Me._sensitivityCheckBox.Text = "消防法に定める基準に適合している"
        End If

        If rank >= 2 Then
            Me._sensorPositionCheckBox.Text = "基準に適合した位置に設置している"
        Else
            Me._sensorPositionCheckBox.Text = "消防法に定める位置に設置している"
        End If

        '住戸内に設置ラージチェックボックス
        Dim livingRank As UnitFireAlarmLocationTypeKeys = UnitFireAlarmLocationTypeKeys.None
        ' Here every rank other than 2, 3 and 4, including 0, maps to 設置なし, whereas SetData maps
        ' only rank 1 to it.
        Select Case rank
            Case 4
                livingRank = UnitFireAlarmLocationTypeKeys.居室のある各階に設置
            Case 2, 3
                livingRank = UnitFireAlarmLocationTypeKeys.住戸内に設置
            Case Else
                livingRank = UnitFireAlarmLocationTypeKeys.設置なし
        End Select

        ' The text comes from the entry's Note, and the whole fixed item becomes the Tag that
        ' StorePage reads Key from.
        Me._livingCheckBox.Text = FixedDatas.UnitFireAlarmLocationTypes(livingRank).Note
        Me._livingCheckBox.Tag = FixedDatas.UnitFireAlarmLocationTypes(livingRank)

        '音響性能
        With Me._alarmSpecGroupCheckBox

            .Exclusive = True

            '二重登録防止
            Dim ckb As CheckBox
            ' The old items are removed from _inputControls before Clear discards them, so
            ' repeated rank changes do not leave stale checkboxes or duplicates in that list.
            For Each ckb In .Items
                If Me._inputControls.Contains(ckb) Then
                    Me._inputControls.Remove(ckb)
                End If
            Next

            .Clear()

            ' Rank 4 offers the 70dB/150㎡ and 85dB/350㎡ options, ranks 2 and 3 offer 70dB以上, and
            ' any rank above 1 also gets その他. Ranks 0 and 1 leave the group empty. Because the
            ' items are rebuilt, any earlier acoustic choice is dropped on each rank change.
            If rank = 4 Then
                Me._inputControls.Add(.AddItem(FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音70dB150m2毎).Text, FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音70dB150m2毎)))
                Me._inputControls.Add(.AddItem(FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音85dB350m2毎).Text, FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音85dB350m2毎)))
            End If

            If rank = 2 Or rank = 3 Then
                Me._inputControls.Add(.AddItem(FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音70dB以上).Text, FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.警報音70dB以上)))
            End If

            If rank > 1 Then
                Me._inputControls.Add(.AddItem(FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.その他).Text, FixedDatas.UnitFireAlarmSpecTypes(UnitFireAlarmSpecTypeKeys.その他)))
            End If

            .Refresh()
        End With

    End Sub

#End Region

#End Region

End Class
End Namespace
