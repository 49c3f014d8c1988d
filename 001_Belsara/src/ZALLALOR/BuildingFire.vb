' Builds and drives the building-level work page for the fire-safety questions on openings and on
' non-opening parts, moving answers between the form's check boxes and the BuildingFire section of
' the active document. The constructor tags the description controls and groups the rank and
' specification check boxes into CheckGroupManager instances. RefreshPage loads saved values
' through SetData and then recomputes which controls are enabled. StorePage clears the section and
' writes back only the blocks whose evaluation items are selected. On Load the page hooks the
' building container's menu-button event, so that a missing certification number can stop the user
' leaving the page.
Option Explicit On 

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
''' <summary>
''' 火災時等の安全に関する設問に関する住棟作業ページを表すフォーム クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class BuildingFire
    Inherits BuildingWorkPageFormBase

    ''' <summary>
    ''' Runs only the designer's InitializeComponent; the document binding, control tags and check
    ''' groups are set up only by the other constructor.
    ''' </summary>
    Public Sub New()
        Call MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Binds the page to the active document's BuildingFire section and wires every control that
    ''' SetData, StorePage and RefreshEnabled later read, so those methods depend on this
    ''' constructor having run.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        Call MyBase.New(root, containerKeyValue)
        InitializeComponent()

        ActiveBuildingDocument = _root.ActiveDocument.BuildingFire
        _displayItemKey = WorkPageKeys.住棟_火災_耐火等級
        ' The page is built inside the work area panel, using the Note text of the fixed
        ' display-item entry for the fire-rating key.
        InitializeBuildingForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        '設定によるコントロールの外観設定
        InitializeControlDesignSettings(Me)
        'チェックコントロールのタブインデックスに関して、深さ優先探索で有効としている順序を設定する
        InitializeTabIndex(_workAreaPanel)

        '記載図書項目チェックボックス及び項目テキストボックスのTagプロパティに適正な記載図書項目キーを設定する
        '記載図書項目チェックボックス「開口部」
        _descriptionGroupBox1.Tag = DescriptionGroupKeys.グループ1
        ' The same item keys, such as 平面図 and the three その他 keys, are used in both description
        ' groups, so only the group key on each group box tells the two sets apart when
        ' LoadDescription and SaveDescription are called per group box.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.建具表
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3
        '記載図書項目チェックボックス「開口部以外」
        _descriptionGroupBox2.Tag = DescriptionGroupKeys.グループ2
        _descriptionCheckBox4.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox5.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox6.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox7.Tag = DescriptionItemKeys.認定書
        _descriptionTextBox4.Tag = DescriptionItemKeys.その他
        _descriptionTextBox5.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox6.Tag = DescriptionItemKeys.その他3

        '各チェックボックスグループを構成する
        '開口部・等級
        _openingRankCheckGroupManager = New ZALLALOR.CheckGroupManager
        ' Each manager holds the boxes of one question, and RefreshEnabled and StorePage read its
        ' CheckedItem as that question's answer. The openings rank group raises CheckedChanged
        ' into OnCheckGroupCheckedChanged.
        _openingRankCheckGroupManager.AddItem(_openingRankCheckBox1)
        _openingRankCheckGroupManager.AddItem(_openingRankCheckBox2)
        _openingRankCheckGroupManager.AddItem(_openingRankCheckBox3)
        '開口部・仕様等
        _openingSpecCheckGroupManager = New ZALLALOR.CheckGroupManager
        ' No handler is attached to this specification group's events; RefreshEnabled enables or
        ' disables its boxes to match the chosen rank.
        _openingSpecCheckGroupManager.AddItem(_openingSpecCheckBox1)
        _openingSpecCheckGroupManager.AddItem(_openingSpecCheckBox2)
        _openingSpecCheckGroupManager.AddItem(_openingSpecCheckBox3)
        '延焼のおそれのある部分以外・外壁・等級
        _outerWallRankCheckGroupManager = New ZALLALOR.CheckGroupManager
        ' As with openings, this rank group's CheckedChanged is handled, so choosing an outer-wall
        ' rank re-filters the four outer-wall specification boxes.
        _outerWallRankCheckGroupManager.AddItem(_outerWallRankCheckBox1)
        _outerWallRankCheckGroupManager.AddItem(_outerWallRankCheckBox2)
        _outerWallRankCheckGroupManager.AddItem(_outerWallRankCheckBox3)
        _outerWallRankCheckGroupManager.AddItem(_outerWallRankCheckBox4)
        '延焼のおそれのある部分以外・外壁・仕様等
        _outerWallSpecCheckGroupManager = New ZALLALOR.CheckGroupManager
        _outerWallSpecCheckGroupManager.AddItem(_outerWallSpecCheckBox1)
        _outerWallSpecCheckGroupManager.AddItem(_outerWallSpecCheckBox2)
        _outerWallSpecCheckGroupManager.AddItem(_outerWallSpecCheckBox3)
        _outerWallSpecCheckGroupManager.AddItem(_outerWallSpecCheckBox4)
        '延焼のおそれのある部分以外・外壁・認定書等の活用
        _credentialCheckGroupManager = New ZALLALOR.CheckGroupManager
        ' The validation in OnContainerBeforeMenuButtonClick reads only whether this
        ' credential-method group has any checked item.
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox3)

        'HelpTopicIDを設定する
        root.SetHelpTopic(Me, HelpTopicIDs.火災時の安全_住棟)
    End Sub

#Region "プロパティ"

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to CheckedChanged on whichever manager
    ''' instance is assigned to the field.
    ''' </summary>
    Private WithEvents _openingRankCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _openingSpecCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _outerWallRankCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _outerWallSpecCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _eavesRankCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _eavesSpecCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As ZALLALOR.CheckGroupManager = Nothing
    
#End Region

#Region "メソッド"
    
    ''' <summary>
    ''' 前のメニューボタンがクリックされた時に発生する
    ''' </summary>
    ''' <param name="cancel">動作をキャンセルするのかを示す</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        ' Holds the control that failed validation; while it stays Nothing the menu move goes
        ' ahead.
        Dim ctrl As System.Windows.Forms.Control = Nothing

        ' A certification number is required only when credential use is checked, a method is
        ' checked, and the number box is empty. With credential use unchecked, or with no method
        ' chosen, an empty number passes.
        If (Me._credentialCheckBox.Checked And (Not Me._credentialCheckGroupManager.CheckedItem Is Nothing) And Me._credentialNumberTextBox.Text.Length = 0) Then
                ctrl = Me._credentialNumberTextBox
        End If

        If (Not ctrl Is Nothing) Then
            ' Setting the ByRef cancel flag tells the caller to abandon the menu move, and the
            ' focus and warning send the user to the empty box.
            cancel = True

            'フォーカスを設定
            ctrl.Focus()

            '警告
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' View データから CheckGroupManager へのデータの設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        ' SetData only ever sets boxes to checked and never clears them, so a box that is already
        ' checked stays checked when the document holds no value for it.
        With Me._document.BuildingFire

            ' The openings block is shown only when evaluation item 火災2_5 is selected; otherwise
            ' it is hidden and the non-openings block moves to the top.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then
                Me._blockOpeningPanel.Visible = True
                ' 240 places this block under the opening block: that panel's height of 230 plus a
                ' 10 pixel gap, in the designer's units (AutoScaleDimensions 6x12): the form has scaled
                ' that panel to its font (7/6 under Mono), so 240 takes the same factor. When 2-5 is
                ' not selected, the block moves to the top instead.
                Me._blockNotOpeningPanel.Location = New Point(0, CInt(240 * CurrentAutoScaleDimensions.Height / 12.0F))

                ' A stored not-applicable answer takes precedence, and in that case rank and
                ' specification are not read at all.
                If (.GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)) Then
                    Me._notApplicableCheckBox1.Checked = True
                Else
                    Dim cb As CheckBox
                    Dim n As Integer
                    n = .GetIntValue(DocumentBuildingFireKeys.開口部_等級)
                    ' The stored rank number is matched against the Tags of the rank boxes, and
                    ' when FindTag returns Nothing no rank is checked. Checking a rank raises the
                    ' group's CheckedChanged, so RefreshEnabled runs and enables the matching
                    ' specification boxes before one is checked below.
                    cb = Me._openingRankCheckGroupManager.FindTag(n, True)
                    If (Not cb Is Nothing) Then
                        cb.Checked = True
                    End If

                    ' The fire-resistance flags are tested from the longest time down, so if
                    ' several were stored only the first true one gets checked.
                    If (.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上)) Then
                        Me._openingSpecCheckBox1.Checked = True
                    ElseIf (.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上)) Then
                        Me._openingSpecCheckBox2.Checked = True
                    ElseIf (.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_その他)) Then
                        Me._openingSpecCheckBox3.Checked = True
                    End If
                End If
            Else
                Me._blockOpeningPanel.Visible = False
                Me._blockNotOpeningPanel.Location = New Point(0, 0)
            End If


            ' Evaluation item 火災2_6 governs the non-openings block separately; the 2_5 branch
            ' above has already set its position.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then
                Me._blockNotOpeningPanel.Visible = True

                If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)) Then
                    Me._notApplicableCheckBox2.Checked = True
                Else

                    '基準法、建築確認の項目を追加
                    '------------------------------
                    If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用)) Then
                        Me._credentialCheckBox.Checked = True
                        If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証)) Then
                            Me._credentialMethodCheckBox1.Checked = True
                        End If
                        If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_型式認定)) Then
                            Me._credentialMethodCheckBox2.Checked = True
                        End If
                        If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_特認)) Then
                            Me._credentialMethodCheckBox3.Checked = True
                        End If
                        Me._credentialNumberTextBox.Text = .GetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号)
                    End If
                    '------------------------------

                    Dim cb As CheckBox
                    Dim n As Integer
                    n = .GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
                    ' This uses the same Tag lookup as the openings rank, but against the four
                    ' outer-wall rank boxes.
                    cb = Me._outerWallRankCheckGroupManager.FindTag(n, True)
                    If (Not cb Is Nothing) Then
                        cb.Checked = True
                    End If

                    ' The four outer-wall times are checked from 60 minutes down, and the first
                    ' true flag wins.
                    If (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上)) Then
                        Me._outerWallSpecCheckBox1.Checked = True
                    ElseIf (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上)) Then
                        Me._outerWallSpecCheckBox2.Checked = True
                    ElseIf (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上)) Then
                        Me._outerWallSpecCheckBox3.Checked = True
                    ElseIf (.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他)) Then
                        Me._outerWallSpecCheckBox4.Checked = True
                    End If

                End If
            Else
                Me._blockNotOpeningPanel.Visible = False
            End If
        End With

        '記載図書
        '開口部
        LoadDescription(Me._descriptionGroupBox1, _document.BuildingFire)
        '開口部以外
        LoadDescription(Me._descriptionGroupBox2, _document.BuildingFire)

    End Sub

    ''' <summary>
    ''' ページの内容を初期の状態に戻す
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ResetPage()
        ' After the base reset, the page scrolls the work area back to the top and recomputes the
        ' enabled state.
        Call MyBase.ResetPage()

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Call RefreshEnabled()
    End Sub

    ''' <summary>
    ''' ページの内容を再描画する
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        Call MyBase.RefreshPage()

        ' The order matters. SetData checks boxes first, then RefreshEnabled disables and unchecks
        ' every specification box whose Tag differs from the checked rank's Tag. For example, with
        ' the rank box tagged 3 checked, a stored specification on a box tagged 2 is dropped from
        ' the form.
        Call SetData()
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Call RefreshEnabled()

        '記載図書コメント処理設定
        Call ConnectDescription(Me._descriptionPanel)
    End Sub

    ''' <summary>
    ''' ページが閉じられる場合の処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        ' Description comment handling is detached before both description groups are saved on
        ' close, the same saves that StorePage also makes.
        Call MyBase.WorkPageClosing()
        'コメント処理設定の解除
        Call ReleaseDescription(Me._descriptionPanel)

        '記載図書
        '開口部
        SaveDescription(Me._descriptionGroupBox1, Me._document.BuildingFire)
        '開口部以外
        SaveDescription(Me._descriptionGroupBox2, Me._document.BuildingFire)

    End Sub

    ''' <summary>
    ''' CheckGroupManager から View データへのデータ格納を行う
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        Call MyBase.StorePage()

            With Me._document.BuildingFire

                ' The section is cleared first, so anything not written below disappears from the
                ' document instead of keeping an old value. This covers an unchecked box or the
                ' answers of an evaluation item that is no longer selected.
                .Clear()

                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then

                    If (Me._notApplicableCheckBox1.Checked) Then
                        ' Booleans are stored as Boolean.ToString text; a false answer is stored
                        ' by leaving its key absent after the Clear above.
                        .SetValue(DocumentBuildingFireKeys.開口部_該当なし, True.ToString())
                    Else

                        If (Not Me._openingRankCheckGroupManager.CheckedItem Is Nothing) Then
                            ' The rank is saved as the checked box's Tag converted with CInt,
                            ' which is the same number SetData later hands to FindTag, so rank
                            ' Tags must be numeric.
                            .SetValue(DocumentBuildingFireKeys.開口部_等級, CInt(Me._openingRankCheckGroupManager.CheckedItem.Tag).ToString())
                        End If
                        If (Not Me._openingSpecCheckGroupManager.CheckedItem Is Nothing) Then
                            ' Only the first checked box in this order is written, matching the
                            ' longest-first reading in SetData.
                            If (Me._openingSpecCheckBox1.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上, True.ToString())
                            ElseIf (Me._openingSpecCheckBox2.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上, True.ToString())
                            ElseIf (Me._openingSpecCheckBox3.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部_耐火時間_その他, True.ToString())
                            End If
                        End If
                    End If
                End If

                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then

                    If (Me._notApplicableCheckBox2.Checked) Then
                        .SetValue(DocumentBuildingFireKeys.開口部以外_該当なし, True.ToString())
                    Else

                        '基準法、建築確認の項目を追加
                        '------------------------------
                        If (Me._credentialCheckBox.Checked) Then
                            ' Method flags and the number are written only under credential use,
                            ' and an empty number box writes nothing.
                            .SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用, True.ToString())
                            If (Me._credentialMethodCheckBox1.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証, True.ToString())
                            End If
                            If (Me._credentialMethodCheckBox2.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_型式認定, True.ToString())
                            End If
                            If (Me._credentialMethodCheckBox3.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_特認, True.ToString())
                            End If
                            If Not Me._credentialNumberTextBox.Text.Length = 0 Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号, Me._credentialNumberTextBox.Text)
                            End If
                        End If
                        '------------------------------

                        If (Not Me._outerWallRankCheckGroupManager.CheckedItem Is Nothing) Then
                            ' The outer-wall rank is stored the same way as the openings rank, as
                            ' the integer Tag of the checked box.
                            .SetValue(DocumentBuildingFireKeys.開口部以外_外壁_等級, CInt(Me._outerWallRankCheckGroupManager.CheckedItem.Tag).ToString())
                        End If

                        If (Not Me._outerWallSpecCheckGroupManager.CheckedItem Is Nothing) Then
                            ' As with openings, only the first checked outer-wall specification in
                            ' this order is saved.
                            If (Me._outerWallSpecCheckBox1.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上, True.ToString())
                            ElseIf (Me._outerWallSpecCheckBox2.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上, True.ToString())
                            ElseIf (Me._outerWallSpecCheckBox3.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上, True.ToString())
                            ElseIf (Me._outerWallSpecCheckBox4.Checked) Then
                                .SetValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他, True.ToString())
                            End If
                        End If
                    End If

                End If
            End With

            '記載図書
            '開口部
            SaveDescription(Me._descriptionGroupBox1, Me._document.BuildingFire)
            '開口部以外
            SaveDescription(Me._descriptionGroupBox2, Me._document.BuildingFire)

    End Sub


    ''' <summary>
    ''' Enabled 設定の調整
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshEnabled()

        ' Recomputes Enabled for every dependent control from the current check states. It runs
        ' after any not-applicable, credential or rank change and after reset and refresh, and it
        ' can uncheck specification boxes.
        Dim flag As Boolean

        '基準法、建築確認の項目を追加
        '------------------------------
        flag = Me._credentialCheckBox.Checked
        ' In this first pass the credential sub-controls follow only the credential box; the
        ' non-openings pass below can override them.
        Me._credentialMethodLabel.Enabled = flag
        Me._credentialMethodCheckBox1.Enabled = flag
        Me._credentialMethodCheckBox2.Enabled = flag
        Me._credentialMethodCheckBox3.Enabled = flag
        Me._credentialNumberLabel.Enabled = flag
        Me._credentialNumberTextBox.Enabled = flag
        '------------------------------

        flag = Not (Me._notApplicableCheckBox1.Checked)
        ' When openings is marked not applicable, both openings group boxes are disabled and
        ' opnFlag stays False, so every openings specification box is disabled and unchecked.
        Me._openingRankGroupBox.Enabled = flag
        Me._openingSpecGroupBox.Enabled = flag
        Dim opnFlag As Boolean = False
        Dim opnRank As Integer = 0
        ' A specification box stays enabled only while a rank is checked and the box's Tag equals
        ' that rank's Tag. For example, rank Tag 2 leaves boxes tagged 2 enabled, while a checked
        ' box tagged 1 is disabled and unchecked, so StorePage never saves a specification that
        ' conflicts with the rank.
        If (flag And Not Me._openingRankCheckGroupManager.CheckedItem Is Nothing) Then
            opnFlag = True
            opnRank = CInt(Me._openingRankCheckGroupManager.CheckedItem.Tag)
        End If
        Dim cb As CheckBox
        For Each cb In Me._openingSpecCheckGroupManager.Items
            cb.Enabled = (opnFlag And (CInt(cb.Tag) = opnRank))
            If ((Not cb.Enabled) And cb.Checked) Then
                cb.Checked = False
            End If
        Next
        

        ' When non-openings is marked not applicable, the credential box is disabled. While
        ' credential use is checked, its sub-controls take this same flag, replacing the first
        ' pass.
        flag = Not (Me._notApplicableCheckBox2.Checked)
        Me._credentialCheckBox.Enabled = flag
        If Me._credentialCheckBox.Checked Then
            Me._credentialMethodLabel.Enabled = flag
            Me._credentialMethodCheckBox1.Enabled = flag
            Me._credentialMethodCheckBox2.Enabled = flag
            Me._credentialMethodCheckBox3.Enabled = flag
            Me._credentialNumberLabel.Enabled = flag
            Me._credentialNumberTextBox.Enabled = flag
        Else
                ' The outer-wall specification group box has its Enabled set only in this branch,
                ' so while credential use is checked it keeps whatever state it last had.
                Me._outerWallSpecGroupBox.Enabled = flag

        End If
        Me._outerWallRankGroupBox.Enabled = flag
        Dim extFlag As Boolean = False
        Dim extRank As Integer = 0
        ' The outer-wall rank and specification groups use the same Tag matching as the openings
        ' groups.
        If (flag And Not Me._outerWallRankCheckGroupManager.CheckedItem Is Nothing) Then
            extFlag = True
            extRank = CInt(Me._outerWallRankCheckGroupManager.CheckedItem.Tag)
        End If

        For Each cb In Me._outerWallSpecCheckGroupManager.Items
            cb.Enabled = (extFlag And (CInt(cb.Tag) = extRank))
            If ((Not cb.Enabled) And cb.Checked) Then
                cb.Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' 開口部（又は開口部以外）に該当する部位はないチェックボックスが変更された時に発生する
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント データを含む EventArgs</param>
    ''' <remarks></remarks>
    Private Sub OnNotApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
                                                                                                             _notApplicableCheckBox1.CheckedChanged, _
                                                                                                             _notApplicableCheckBox2.CheckedChanged
        ' Both not-applicable boxes share one handler because RefreshEnabled recomputes the whole
        ' page whichever box changed.
        Call RefreshEnabled()
    End Sub

    '基準法、建築確認の項目を追加
    '------------------------------
    ''' <summary>
    ''' 認定書等（品確法）の活用がクリックされた時に発生する
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント データを含む EventArgs</param>
    ''' <remarks></remarks>
    Private Sub OnCredentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
                                                                                                         _credentialCheckBox.CheckedChanged
        ' Toggling credential use recomputes the enabled state of its method boxes, its number box
        ' and the outer-wall specification group.
        Call RefreshEnabled()
    End Sub
    '------------------------------

    ''' <summary>
    ''' 等級等を構成するチェックボックスグループの各チェックボックスの Checked プロパティが変更された時に発生する
    ''' </summary>
    ''' <param name="sender">イベント元</param>
    ''' <param name="e">イベント データを含む EventArgs</param>
    ''' <remarks></remarks>
    Private Sub OnCheckGroupCheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _
                                                                                                              _openingRankCheckGroupManager.CheckedChanged, _
                                                                                                              _outerWallRankCheckGroupManager.CheckedChanged, _
                                                                                                              _eavesRankCheckGroupManager.CheckedChanged
        ' A rank change re-runs the Tag filter that decides which specification boxes are enabled.
        Call RefreshEnabled()
    End Sub

    ''' <summary>
    ''' On Load the page fetches the building container's form and casts it with DirectCast, which
    ''' throws if the form is not a BuildingContainer. It then subscribes
    ''' OnContainerBeforeMenuButtonClick so the container consults this page before a menu move.
    ''' </summary>
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '住棟共通ダブルクリックイベント設定
        Me._containerForm = DirectCast(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

#End Region

End Class
End Namespace
