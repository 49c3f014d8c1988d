' Implements the work page for a dwelling unit's ventilation measures. The page records a
' ventilation type (mechanical, or other with an editable combo box) and, for toilet, bathroom and
' kitchen, a not-applicable box plus present/absent pairs for mechanical ventilation and for a
' window that can ventilate. RefreshPage copies the document into the controls through SetData,
' then syncs enablement and reconnects the description panel. StorePage clears the destination
' group's dictionary and writes back only the ticked items. RegistButtonClickEvent refuses
' registration until each applicable room has a choice in every pair, and two event handlers keep
' control enablement in step with the ticks.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' Overrides RefreshPage, ResetPage, StorePage, WorkPageClosing, CreateDefaultSummary,
''' GetTemporaryGroup and RegistButtonClickEvent, so the base class decides when each of them runs.
''' </summary>
Public Class UnitAirVentilation
    Inherits ZALLALOR.UnitWorkPageFormBase

    ''' <summary>
    ''' Only runs designer initialisation; _checkGroupManager and _checkGroupManagers stay Nothing,
    ''' so the type-group handler below can never fire on a form built this way.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region " メンバー変数 /  プロパティ"
    ''' <summary>
    ''' Declared WithEvents so that its CheckedChanged event reaches
    ''' _checkGroupManager_CheckedChanged through the Handles clause; it holds the two
    ''' ventilation-type boxes.
    ''' </summary>
    Private WithEvents _checkGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' One manager per room and feature, each holding an 有り/無し pair, for six managers in all.
    ''' </summary>
    Private _checkGroupManagers As List(Of CheckGroupManager) = Nothing
#End Region

#Region " 初期化 "
    ''' <summary>
    ''' Binds the page to the unit ventilation part of the root's active document before any
    ''' controls are configured, so later calls already see ActiveUnitDocument.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        ActiveUnitDocument = _root.ActiveDocument.UnitAirVentilation

        _displayItemKey = WorkPageKeys.住戸_空気_換気
        ' The form's note text is looked up by _displayItemKey, which is why the key is assigned
        ' on the line before.
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)

        ' _checkGroupManagerに個々のCheckBoxを登録
        _checkGroupManager = New CheckGroupManager
        ' Both boxes in this group receive a fixed-data item as Tag below;
        ' _checkGroupManager_CheckedChanged casts every item's Tag to that type, so any box added
        ' here needs the same kind of Tag.
        _checkGroupManager.AddItem(_mechaCheckBox)
        _checkGroupManager.AddItem(_otherCheckBox)

        ' Descriptionに対し、各ItemとTagとの紐付けを行う
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox2.Tag = DescriptionItemKeys.設備図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' _mechaCheckBoxとその他チェックボックスのTag設定
        _mechaCheckBox.Tag = FixedDatas.UnitAirVentilationTypes(UnitAirVentilationTypeKeys.機械換気設備)
        _otherCheckBox.Tag = FixedDatas.UnitAirVentilationTypes(UnitAirVentilationTypeKeys.その他)

        ' _checkGroupManagersに換気対策と局所換気対策の個々のCheckBoxを登録
        _checkGroupManagers = New List(Of CheckGroupManager)
        ' The same variable is reused for each pair; each new manager is added to the list before
        ' the variable is replaced.
        Dim groupManager As CheckGroupManager
        With Me
            ' 局所換気対策 -便所-機械換気設備-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._toiletMechaOnCheckBox)
            groupManager.AddItem(._toiletMechaOffCheckBox)
            _checkGroupManagers.Add(groupManager)

            ' 局所換気対策 -便所-換気のできる窓-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._toiletWindowOnCheckBox)
            groupManager.AddItem(._toiletWindowOffCheckBox)
            _checkGroupManagers.Add(groupManager)

            ' 局所換気対策 -浴室-機械換気設備-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._bathroomMechaOnCheckBox)
            groupManager.AddItem(._bathroomMechaOffCheckBox)
            _checkGroupManagers.Add(groupManager)

            ' 局所換気対策 -浴室-換気のできる窓-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._bathroomWindowOnCheckBox)
            groupManager.AddItem(._bathroomWindowOffCheckBox)
            _checkGroupManagers.Add(groupManager)

            ' 局所換気対策 -台所-機械換気設備-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._kitchenMechaOnCheckBox)
            groupManager.AddItem(._kitchenMechaOffCheckBox)
            _checkGroupManagers.Add(groupManager)

            ' 局所換気対策 -台所-換気のできる窓-有り・無し
            groupManager = New CheckGroupManager
            groupManager.AddItem(._kitchenWindowOnCheckBox)
            groupManager.AddItem(._kitchenWindowOffCheckBox)
            _checkGroupManagers.Add(groupManager)


            ' 換気方式のその他にコンボボックス追加
            With ._otherComboBox
                ' Only one preset entry is added; StorePage saves the combo box's Text, so free
                ' text typed into it is stored as well.
                .Items.Add("伝統的家屋(真壁造)")
            End With
        End With

        ' Associates this page with the ventilation help topic.
        root.SetHelpTopic(Me, HelpTopicIDs.換気対策)
    End Sub
#End Region

#Region " ユーティリティ "


    ''' <summary>
    ''' ドキュメントのデータをフォームに表示する
    ''' </summary>
    Protected Sub SetData()
        ' Both an active group and a unit document are required; otherwise the controls keep
        ' whatever they showed before.
        If (Not ActiveGroup Is Nothing) AndAlso _
           (Not ActiveUnitDocument Is Nothing) Then

            Dim doc As DocumentUnitAirVentilation = ActiveUnitDocument

            Dim 該当なし As Boolean

            ' 種類
            _mechaCheckBox.Checked = doc.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_機械換気設備)
            _otherCheckBox.Checked = doc.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_その他)
            ' その他の内容
            If _otherCheckBox.Checked Then
                ' The other-content text is loaded only while the other box is ticked, so
                ' otherwise the combo box keeps its previous text.
                _otherComboBox.Text = doc.GetValue(DocumentUnitAirVentilationKeys.換気対策_その他の内容)
            End If

            ' 便所 該当なし
            該当なし = doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_該当なし)
            ' Changing Checked raises NotApplicableCheckBox_CheckedChanged, which disables or
            ' enables the toilet's labels and pair boxes to match.
            _toiletNotApplicableCheckBox.Checked = 該当なし
            ' When the room is not applicable its four flags are not read; StorePage never writes
            ' them in that case either.
            If 該当なし = False Then
                ' A flag that is true ticks its box, but a false flag leaves the box as it is;
                ' this method never clears a tick.
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_有り) Then
                    _toiletMechaOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_無し) Then
                    _toiletMechaOffCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_有り) Then
                    _toiletWindowOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_無し) Then
                    _toiletWindowOffCheckBox.Checked = True
                End If
            End If

            ' 浴室 該当なし
            該当なし = doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_該当なし)
            _bathroomNotApplicableCheckBox.Checked = 該当なし
            If 該当なし = False Then
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_有り) Then
                    _bathroomMechaOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_無し) Then
                    _bathroomMechaOffCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_有り) Then
                    _bathroomWindowOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_無し) Then
                    _bathroomWindowOffCheckBox.Checked = True
                End If
            End If

            ' 台所 該当なし
            該当なし = doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_該当なし)
            _kitchenNotApplicableCheckBox.Checked = 該当なし
            If 該当なし = False Then
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_有り) Then
                    _kitchenMechaOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_無し) Then
                    _kitchenMechaOffCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_有り) Then
                    _kitchenWindowOnCheckBox.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_無し) Then
                    _kitchenWindowOffCheckBox.Checked = True
                End If
            End If

            ' The description panel is filled last, from the same unit document.
            LoadDescription(_descriptionPanel, ActiveUnitDocument)

        End If
    End Sub
#End Region

#Region "フォームイベント処理 "


    ''' <summary>
    ''' ページ更新
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetData runs before RefreshEnableState so that the combo box's enablement follows the
        ' freshly loaded other box.
        SetData()
        RefreshEnableState()
        ' The description panel is connected only after its content has been loaded by SetData.
        ConnectDescription(_descriptionPanel)
    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ' Descriptionのデータ保存
        ReleaseDescription(_descriptionPanel)
        ' The description is saved into the unit document while the page closes, after the panel
        ' has been released.
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' ページリセット
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ' After the base reset, the combo box is enabled again only if the other box is ticked.
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' ページ情報をドキュメントに書き込む
    ''' </summary>
    ''' <remarks>canStoreDataがFalseのときは処理を中断</remarks>
    Public Overrides Sub StorePage()
        ' A cancelled store skips the base StorePage as well as everything below.
        If CancelStorePage Then Exit Sub
        MyBase.StorePage()

        If (Not ActiveUnitDocument Is Nothing) AndAlso _
           (Not ActiveUnitDocument.DestGroup Is Nothing) Then

            Dim doc As DocumentUnitAirVentilation = ActiveUnitDocument

            ' The dictionary is emptied before writing and only ticked items are set to the string
            ' form of True, so an unticked item is stored by its absence. Example: with only
            ' mechanical ventilation and toilet not-applicable ticked, the dictionary ends up with
            ' exactly those two keys plus whatever SaveDescription adds.
            doc.DestGroup.DataDictionary.Clear()
            ' 種類
            If _mechaCheckBox.Checked Then
                doc.SetValue(DocumentUnitAirVentilationKeys.換気対策_機械換気設備, CStr(True))
            End If
            If _otherCheckBox.Checked Then
                doc.SetValue(DocumentUnitAirVentilationKeys.換気対策_その他, CStr(True))
                ' The other-content text is saved only together with the other flag, matching the
                ' condition SetData uses when loading it.
                doc.SetValue(DocumentUnitAirVentilationKeys.換気対策_その他の内容, _otherComboBox.Text)
            End If
            ' 便所
            If _toiletNotApplicableCheckBox.Checked Then
                ' A not-applicable room stores only that flag, even if boxes in its pairs are
                ' still ticked but disabled.
                doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_該当なし, CStr(True))
            Else
                If _toiletMechaOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_有り, CStr(True))
                End If
                If _toiletMechaOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_無し, CStr(True))
                End If
                If _toiletWindowOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_有り, CStr(True))
                End If
                If _toiletWindowOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_無し, CStr(True))
                End If
            End If
            ' 浴室
            If _bathroomNotApplicableCheckBox.Checked Then
                doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_該当なし, CStr(True))
            Else
                If _bathroomMechaOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_有り, CStr(True))
                End If
                If _bathroomMechaOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_無し, CStr(True))
                End If
                If _bathroomWindowOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_有り, CStr(True))
                End If
                If _bathroomWindowOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_無し, CStr(True))
                End If
            End If
            ' 台所
            If _kitchenNotApplicableCheckBox.Checked Then
                doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_該当なし, CStr(True))
            Else
                If _kitchenMechaOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_有り, CStr(True))
                End If
                If _kitchenMechaOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_無し, CStr(True))
                End If
                If _kitchenWindowOnCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_有り, CStr(True))
                End If
                If _kitchenWindowOffCheckBox.Checked Then
                    doc.SetValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_無し, CStr(True))
                End If
            End If

            ' Descriptionの保存処理
            SaveDescription(_descriptionPanel, ActiveUnitDocument)
        End If
    End Sub

#End Region

#Region " 要約設定 "

    ''' <summary>
    ''' サマリー文字列を返す
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        ' Starts empty so that the first part added has no leading separator.
        Dim summary As String = ""

        ' Mechanical takes precedence: if both type boxes are ticked, only 機械換気 is added.
        If _mechaCheckBox.Checked Then
            summary = "機械換気"
        ElseIf _otherCheckBox.Checked Then
            summary = "その他"
        End If

        If _toiletNotApplicableCheckBox.Checked Then
            ' The separator is prepended only when earlier text exists. Example: mechanical
            ' ticked, toilet not applicable and bathroom window 有り give 機械換気, separator, 便所なし,
            ' separator, 浴室窓あり; with no type ticked the result starts directly with 便所なし.
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "便所なし"
        ElseIf _toiletWindowOnCheckBox.Checked Then
            ' Per room, not-applicable wins over the window tick, and the mechanical ventilation
            ' pair never contributes to the summary.
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "便所窓あり"
        End If

        If _bathroomNotApplicableCheckBox.Checked Then
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "浴室なし"
        ElseIf _bathroomWindowOnCheckBox.Checked Then
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "浴室窓あり"
        End If

        If _kitchenNotApplicableCheckBox.Checked Then
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "台所なし"
        ElseIf _kitchenWindowOnCheckBox.Checked Then
            summary += (If(summary.Length > 0, _summarySeparator, "")) + "台所窓あり"
        End If

        Return summary
    End Function

    ''' <summary>住戸のドキュメントで所属するべきGroupを返す</summary>
    Protected Overrides Function GetTemporaryGroup() As Group
        ' Wraps _document in a new unit ventilation document and returns a freshly added group
        ' from it.
        Dim doc As New DocumentUnitAirVentilation(_document)
        Return doc.Groups.Add()
    End Function

    ' 該当なしにチェックした状態でLinkAreaを使って登録を行った場合でも、チェックBoxが押せないようにする
    Private Sub NotApplicableCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        _toiletNotApplicableCheckBox.CheckedChanged, _bathroomNotApplicableCheckBox.CheckedChanged, _kitchenNotApplicableCheckBox.CheckedChanged

        ' Enabledを設定するBooleanの値
        Dim enabled As Boolean = (CType(sender, CheckBox).Checked = False)

        ' The sender's identity picks which room's two labels and four pair boxes to toggle;
        ' enabled is the inverse of the not-applicable tick.
        If sender Is _toiletNotApplicableCheckBox Then
            _toiletMechaLabel.Enabled = enabled
            _toiletWindowLabel.Enabled = enabled
            _toiletMechaOnCheckBox.Enabled = enabled
            _toiletMechaOffCheckBox.Enabled = enabled
            _toiletWindowOnCheckBox.Enabled = enabled
            _toiletWindowOffCheckBox.Enabled = enabled

        ElseIf sender Is _bathroomNotApplicableCheckBox Then
            _bathroomMechaLabel.Enabled = enabled
            _bathroomWindowLabel.Enabled = enabled
            _bathroomMechaOnCheckBox.Enabled = enabled
            _bathroomMechaOffCheckBox.Enabled = enabled
            _bathroomWindowOnCheckBox.Enabled = enabled
            _bathroomWindowOffCheckBox.Enabled = enabled

        ElseIf sender Is _kitchenNotApplicableCheckBox Then
            _kitchenMechaLabel.Enabled = enabled
            _kitchenWindowLabel.Enabled = enabled
            _kitchenMechaOnCheckBox.Enabled = enabled
            _kitchenMechaOffCheckBox.Enabled = enabled
            _kitchenWindowOnCheckBox.Enabled = enabled
            _kitchenWindowOffCheckBox.Enabled = enabled

        End If
    End Sub

    ''' <summary>
    ''' Validates before delegating registration to the base class.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        ' メッセージ
        Dim Message As String = ""
        ' 便所 機械換気設備
        If _toiletNotApplicableCheckBox.Checked = False Then
            ' A pair counts as missing only when neither its 有り nor its 無し box is ticked; rooms
            ' marked not applicable are skipped.
            If _toiletMechaOnCheckBox.Checked = False And _
               _toiletMechaOffCheckBox.Checked = False Then
                Message = Message + "便所 機械換気設備" + vbCrLf
            End If
        End If

        ' 便所 換気のできる窓
        If _toiletNotApplicableCheckBox.Checked = False Then
            If _toiletWindowOnCheckBox.Checked = False And _
               _toiletWindowOffCheckBox.Checked = False Then
                Message = Message + "便所 換気のできる窓" + vbCrLf
            End If
        End If

        ' 浴室 機械換気設備
        If _bathroomNotApplicableCheckBox.Checked = False Then
            If _bathroomMechaOnCheckBox.Checked = False And _
               _bathroomMechaOffCheckBox.Checked = False Then
                Message = Message + "浴室 機械換気設備" + vbCrLf
            End If
        End If

        ' 浴室 換気のできる窓
        If _bathroomNotApplicableCheckBox.Checked = False Then
            If _bathroomWindowOnCheckBox.Checked = False And _
               _bathroomWindowOffCheckBox.Checked = False Then
                Message = Message + "浴室 換気のできる窓" + vbCrLf
            End If
        End If

        ' 台所 機械換気設備
        If _kitchenNotApplicableCheckBox.Checked = False Then
            If _kitchenMechaOnCheckBox.Checked = False And _
               _kitchenMechaOffCheckBox.Checked = False Then
                Message = Message + "台所 機械換気設備" + vbCrLf
            End If
        End If

        ' 台所 換気のできる窓
        If _kitchenNotApplicableCheckBox.Checked = False Then
            If _kitchenWindowOnCheckBox.Checked = False And _
               _kitchenWindowOffCheckBox.Checked = False Then
                Message = Message + "台所 換気のできる窓" + vbCrLf
            End If
        End If

        ' Any missing pair stops registration: the list is prefixed with two instruction lines and
        ' a blank line, shown as a warning, and the base handler is not called. Example: an
        ' applicable kitchen with no window choice yields one line, 台所 換気のできる窓.
        If Message.Length > 0 Then
            Message = "局所換気対策にチェックされていない項目があります。" + vbCrLf + "必ず「有り」か「無し」どちらかをチェックしてください。" + _
            vbCrLf + vbCrLf + Message
            MessageBox.Show(Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Reached only when every applicable room has a choice in each of its pairs.
        MyBase.RegistButtonClickEvent(sender, e)

    End Sub

    Private Sub _checkGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _
    _checkGroupManager.CheckedChanged
        ' Only a change to the other box affects enablement; ticking the mechanical box needs no
        ' refresh.
        If CType(e.Item.Tag, DataFixedKeyObjectItem(Of UnitAirVentilationTypes, UnitAirVentilationTypeKeys)).Key = UnitAirVentilationTypeKeys.その他 Then
            RefreshEnableState()
        End If
    End Sub

    ''' <summary>
    ''' コントロールのEnableを設定する
    ''' </summary>
    Private Sub RefreshEnableState()
        ' The other-content combo box is usable only while the other type is ticked.
        _otherComboBox.Enabled = _otherCheckBox.Checked
    End Sub

#End Region

End Class
End Namespace
