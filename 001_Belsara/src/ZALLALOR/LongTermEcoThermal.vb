' Shows one long-term certification page for thermal-insulation grade and condensation and
' heat-bridge measures, and binds its check boxes and number fields to the document's LongTermEco
' values. RefreshPage works out the reference-button state and the structure flag, then SetData
' loads the values while _pageInitializing holds off layout, and then RefreshEnableState runs.
' Every check change goes through RefreshEnableState, which first calls RefreshStatus;
' RefreshStatus decides which block panels are visible, clears values in hidden blocks and stacks
' the visible ones. StorePage writes the values back for the blocks that the last layout pass
' kept. A container pre-menu hook blocks the menu action while required boxes or numbers are
' missing.
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataObjects.FixedDatas
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class LongTermEcoThermal
    Inherits LongTermWorkPageFormBase

    ''' <summary>
    ''' Designer-style constructor: it only builds the components, and no root, container key or
    ''' parent eco form is stored.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Working constructor, called with the parent LongTermEco form. That form is kept because tab
    ''' switching and the description container are reached through it. The constructor tags the
    ''' description controls and gathers related check boxes into CheckGroupManager instances, whose
    ''' CheckedChanged events are handled further down. It also subscribes the individual check
    ''' boxes whose state changes the page layout.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal ecoForm As LongTermEco)
        MyBase.New(root, containerKeyValue)

        Me.InitializeComponent()
        _mainEcoForm = ecoForm

        ' The display key must be set before the next step, because InitializeLongTermForm reads
        ' the key's Note from FixedDatas.DisplayItemTypes.
        Me._displayItemKey = WorkPageKeys.長期_省エネ

        '表示項目の共通設定を行います.
        Me.InitializeLongTermForm(FixedDatas.DisplayItemTypes.Item(Me._displayItemKey).Note, Me._workAreaPanel)

        '各コントロールに外観設定を行います.
        Me.InitializeControlDesignSettings(Me)

        '共通して使うラベルの色設定を行います.
        Me.InitializeControlColorSettings()

        '入力モードの変更に備えて TabIndex 設定を行っておきます.
        Me.InitializeTabIndex(Me._workAreaPanel)

        '共通メニューの前処理を登録
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

        ' The panel and each description control carry their keys as Tag. The same panel is later
        ' passed to LoadDescription, SaveDescription, ConnectDescription and ReleaseDescription.
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.立面図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.建具表
        Me._descriptionCheckBox6.Tag = DescriptionItemKeys.計算書
        Me._descriptionCheckBox7.Tag = DescriptionItemKeys.温熱係数表
        Me._descriptionCheckBox8.Tag = DescriptionItemKeys.断熱範囲図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        '認定書等のチェックマネージャの設定
        Me._credentialCheckManager = New CheckGroupManager
        ' The whole-building and part-building credential boxes form one group. This manager's
        ' event is not in the handled list, so both boxes are also wired individually to
        ' OnCheckBox_CheckedChanged below.
        Me._credentialCheckManager.AddItem(Me._credentialCheckBox)
        Me._credentialCheckManager.AddItem(Me._credentialPartCheckBox)

        '認定方法の選択をグループ化
        Me._credentialCheckGroupManager = New CheckGroupManager
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox1)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox2)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox3)

        '複数選択不可の地域状況　1-8のマネージャの設定
        Me._areaCheckManager = New CheckGroupManager
        ' Every CheckBox directly inside the area group box joins the area manager, so a check box
        ' added there later would become part of the area selection too.
        For Each areaControl As Control In Me._areaGroupBox.Controls
            If TypeOf areaControl Is CheckBox Then
                Me._areaCheckManager.AddItem(CType(areaControl, CheckBox))
            End If
        Next
        ' The integer value of each area key is used elsewhere in this class. SetData matches
        ' stored numbers against CInt(Tag), RefreshStatus tests the ranges 1–7 and 5–8, and the
        ' reference dialog rebuilds a box name from the key's number. So the box suffix, the tag
        ' order and those ranges must keep matching.
        Me._areaCheckBox1.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅰ
        Me._areaCheckBox2.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅱ
        Me._areaCheckBox3.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅲ
        Me._areaCheckBox4.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅳa
        Me._areaCheckBox5.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅳb
        Me._areaCheckBox6.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅴ
        Me._areaCheckBox7.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅵ
        Me._areaCheckBox8.Tag = ZALLALORConstants.ThermalAreaTypeKeys.新基準地域8

        '新たな基準の選択をグループ化
        Me._newStandardCheckGroupManager = New CheckGroupManager
        Me._newStandardCheckGroupManager.AddItem(Me._newStandardCheckBox1)
        Me._newStandardCheckGroupManager.AddItem(Me._newStandardCheckBox3)

        '通気層認定書
        Me._aeratedZoneCredentialCheckManager = New CheckGroupManager
        Me._aeratedZoneCredentialCheckManager.AddItem(Me._aeratedZoneCheckBox4)
        Me._aeratedZoneCredentialCheckManager.AddItem(Me._aeratedZoneCheckBox5)

        '防湿層認定書
        Me._vapourBarrierCredentialCheckManager = New CheckGroupManager
        Me._vapourBarrierCredentialCheckManager.AddItem(Me._vapourBarrierCheckBox4)
        Me._vapourBarrierCredentialCheckManager.AddItem(Me._vapourBarrierCheckBox5)

        '熱橋部対策認定書
        '名前
        Me._heatBridgeCheckBox1.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.断熱補強有り).Text
        Me._heatBridgeCheckBox1.Tag = 1
        Me._heatBridgeCheckBox2.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.除外規定適用).Text
        Me._heatBridgeCheckBox2.Tag = 2
        ' Reuses the fixed-data label for the certificate option and replaces "品確法" with "長期優良" in
        ' the text so it suits this page.
        Me._heatBridgeCheckBox3.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.認定書等の活用).Text.Replace("品確法", "長期優良")
        Me._heatBridgeCheckBox3.Tag = 3
        '認定書チェックボックス
        Me._heatBridgeCredentialCheckManager = New CheckGroupManager
        Me._heatBridgeCredentialCheckManager.AddItem(Me._heatBridgeCheckBox4)
        Me._heatBridgeCredentialCheckManager.AddItem(Me._heatBridgeCheckBox5)

        'チェック変更イベント
        AddHandler Me._licenseCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._credentialCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._credentialPartCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._fiberHeatInsulatorCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._vapourBarrierCheckBox3.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._aeratedZoneCheckBox3.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._heatBridgeCheckBox3.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
    End Sub

#Region " プロパティ "

    ''' <summary>
    ''' Exposes the scrolling work panel that holds all the block panels.
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return Me._workAreaPanel
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Runs before a container menu button acts, and setting cancel to True stops that action. The
    ''' first phase applies only when the whole-building credential box is unchecked and the
    ''' performance-standard box is checked. The second phase requires a number wherever a
    ''' certificate option is ticked. In both phases focus goes to the offending control and a
    ''' warning is shown.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        Dim targetToFocus As Control
        Dim uaEtaNoCheckNames As String
        Dim selectedArea As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
        ' The checked area box's Tag is the area key; it stays None when no area box is checked.
        If Me._areaCheckManager.CheckedItem IsNot Nothing Then
            selectedArea = Me._areaCheckManager.CheckedItem.Tag
        End If

        targetToFocus = Nothing
        uaEtaNoCheckNames = ""
        If Me._credentialCheckBox.Checked = False Then
            If Me._newStandardCheckBox1.Checked Then
                ' Area-dependent requirement: UA is required below 8 and ηA from 5 upward. For
                ' area 3 only UA is required, for area 8 only ηA, and for area 6 with both boxes
                ' unchecked both names are listed, one per line.
                If CInt(selectedArea) < 8 AndAlso Me._newStandardUACheckBox.Checked = False Then
                    uaEtaNoCheckNames = "「" & Me._newStandardUACheckBox.Text & "」"
                    targetToFocus = Me._newStandardUACheckBox
                End If
                If CInt(selectedArea) >= 5 AndAlso Me._newStandardηACheckBox.Checked = False Then
                    If uaEtaNoCheckNames <> "" Then uaEtaNoCheckNames &= ControlChars.CrLf
                    uaEtaNoCheckNames &= "「" & Me._newStandardηACheckBox.Text & "」"
                    targetToFocus = Me._newStandardηACheckBox
                End If
                ' When both boxes are missing, focus goes to the last one appended, which is the
                ' ηA box.
                If uaEtaNoCheckNames <> "" Then
                    cancel = True
                    targetToFocus.Focus()
                    uaEtaNoCheckNames &= "がチェックされていません。"
                    MessageBox.Show(uaEtaNoCheckNames, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        ' フォームを閉じる直前のチェック
        targetToFocus = Nothing
        ' Only the first empty number field is reported, checked in this order: credential number,
        ' vapour barrier, aerated zone, heat bridge. Each later test is skipped once a target has
        ' been found. The credential number counts only when a method box is checked.
        If Me._credentialCheckBox.Checked AndAlso _
           (Me._credentialMethodCheckBox1.Checked Or Me._credentialMethodCheckBox2.Checked Or Me._credentialMethodCheckBox3.Checked) AndAlso _
           Me._credentialNumberTextBox.Text.Length = 0 Then
            targetToFocus = Me._credentialNumberTextBox

        End If
        If targetToFocus Is Nothing AndAlso Me._vapourBarrierCheckBox3.Checked AndAlso Me._vapourBarrierTextBox.Text.Length = 0 Then
            targetToFocus = Me._vapourBarrierTextBox
        End If
        If targetToFocus Is Nothing AndAlso Me._aeratedZoneCheckBox3.Checked AndAlso Me._aeratedZoneTextBox.Text.Length = 0 Then
            targetToFocus = Me._aeratedZoneTextBox
        End If
        If targetToFocus Is Nothing AndAlso Me._heatBridgeCheckBox3.Checked AndAlso Me._heatBridgeTextBox.Text.Length = 0 Then
            targetToFocus = Me._heatBridgeTextBox
        End If

        ' The target may sit on a tab of the parent eco form that is not in front. The loop finds
        ' the tab page whose Tag is this form and selects it before focusing, so the focused field
        ' becomes visible.
        If targetToFocus IsNot Nothing Then
            ' 選択されているタブがこのコントロールを含むものであることを確認し
            ' そうでないときはそのタブを前面に表示する
            If Me._mainEcoForm.MainTab.SelectedTab.Tag IsNot Me Then
                For Each page As TabPage In Me._mainEcoForm.MainTab.TabPages
                    If page.Tag Is Me Then
                        Me._mainEcoForm.MainTab.SelectedTab = page
                        Exit For
                    End If
                Next
            End If

            cancel = True
            targetToFocus.Focus()
            MessageBox.Show("番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Moving the mouse over the work panel gives the panel focus, unless the credential number box
    ''' currently has focus; in that case the box keeps it.
    ''' </summary>
    Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
        If Not Me._credentialNumberTextBox.Focused Then
            Me._workAreaPanel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The parent form raises TabPageClicked for whichever detail form was clicked. Only when it is
    ''' this form is the description panel moved into the shared description container.
    ''' </summary>
    Private Sub _mainEcoForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainEcoForm.TabPageClicked
        If selectedDetailForm Is Me Then
            Me.ConnectDescription(_descriptionPanel)
        End If
    End Sub

    ''' <summary>
    ''' On load, the container form is looked up from the active document's long-term work page
    ''' container and cast to LongTermContainer, and its pre-menu event is hooked to the validation
    ''' handler.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

    ''' <summary>
    ''' RefreshEnableState already lays out the page at its start. Calling RefreshStatus again
    ''' afterwards lets the layout reflect any boxes that the enabling step unchecked, such as the
    ''' performance-standard box when no area is selected.
    ''' </summary>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshEnableState()
        Me.RefreshStatus()
    End Sub

    ''' <summary>ランクラジオの値を反映します.</summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs)
        ' Rank change reruns enabling and layout, except while the page is being reset.
        Me.ReflectionRank()
    End Sub

    ''' <summary>
    ''' A selection change in any of the grouped check sets reruns enabling and layout.
    ''' </summary>
    Private Sub OnCheckGroupManager_ChackedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) _
            Handles _credentialCheckGroupManager.CheckedChanged, _areaCheckManager.CheckedChanged, _
                    _newStandardCheckGroupManager.CheckedChanged, _aeratedZoneCredentialCheckManager.CheckedChanged, _
                    _vapourBarrierCredentialCheckManager.CheckedChanged, _heatBridgeCredentialCheckManager.CheckedChanged
        Me.RefreshEnableState()
    End Sub

    ''' <summary>地域選択ボタンのクリックイベントキャッチ</summary>
    Private Sub _referZoneAreaButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referZoneAreaButton.Click
        ' Opens the energy-saving region dialog. On OK, the region key's integer is appended to
        ' "_areaCheckBox"; key value 4, for example, gives "_areaCheckBox4". If that box exists it
        ' is checked, which fires the area manager's change handling; if no box matches, nothing
        ' changes. The dialog is disposed after its result has been read.
        Dim refarea As UnitThermal_EneSaveRegDialog
        Dim result As DialogResult
        Dim selectedRegionKey As EnergySavingRegionType.Keys
        refarea = New UnitThermal_EneSaveRegDialog(Me._root)
        result = refarea.ShowDialog(Me)
        If result = DialogResult.OK Then
            selectedRegionKey = refarea.GetKey()
            Dim zoneCheckBox As CheckBox
            Dim zoneCheckBoxName As String = "_areaCheckBox" + CInt(selectedRegionKey).ToString()
            zoneCheckBox = Me.GetCheckBoxByName(zoneCheckBoxName, Me._areaGroupBox)

            If zoneCheckBox IsNot Nothing Then zoneCheckBox.Checked = True
        End If
        refarea.Dispose()
    End Sub

    ''' <summary>共通して使うラベルの色設定を行います.</summary>
    Private Sub InitializeControlColorSettings()
        ' The first array holds the item header label and the second the four section header
        ' labels; both go to the base long-term color routine.
        Me.InitializeLongTermColorSettings(New Control() {Me._displayItemHeaderLabel1}, New Control() {Me._headerLabel1, _
                                                                                       Me._headerLabel2, _
                                                                                       Me._headerLabel3, _
                                                                                       Me._headerLabel4})
    End Sub

    ''' <summary>文書上のエコンテ情報を各コントロールにセットします.</summary>
    Private Sub SetData()
        '再設定中にチェックイベントを受けない
        Me._pageInitializing = True
        ' ドキュメント上の情報をコントロールに反映する
        ResetControlValues(Me)

        ' SetData runs with _pageInitializing set, so RefreshStatus ignores the CheckedChanged
        ' events that these assignments fire. ResetControlValues clears the controls first, and
        ' after that only True flags and stored numbers are applied. The credential section is
        ' read only if either credential flag is stored.
        Dim ltEcoInfo As DocumentLongTermEco
        Dim credentialCompleted As Boolean = False
        ltEcoInfo = Me._document.LongTermEco

        '認定書チェック
        If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用) OrElse ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用_住宅部分) Then
            Me._credentialCheckBox.Checked = ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用)
            Me._credentialPartCheckBox.Checked = ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用_住宅部分)

            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_製造者認証) Then
                Me._credentialMethodCheckBox1.Checked = True
            End If
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_型式認定) Then
                Me._credentialMethodCheckBox2.Checked = True
            End If
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_特認) Then
                Me._credentialMethodCheckBox3.Checked = True
            End If
            Me._credentialNumberTextBox.Text = ltEcoInfo.GetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_認定番号)
            ' The license flag decides credentialCompleted below. When that flag and the
            ' whole-building credential are both set, the remaining sections are not loaded.
            Me._licenseCheckBox.Checked = ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_結露対策防止)

            '両方ともにチェック入り一番起こりそうと思われる状況かつデフォルトで起こること
            credentialCompleted = Me._credentialCheckBox.Checked AndAlso Me._licenseCheckBox.Checked
        End If

        '地域
        Dim selectedArea As ZALLALORConstants.ThermalAreaTypeKeys
        Dim unitThermalAreaTypeKey As String

        selectedArea = ZALLALORConstants.ThermalAreaTypeKeys.None
        unitThermalAreaTypeKey = ""
        ' The area is stored as an integer string and matched against CInt(Tag) of the area boxes;
        ' a stored "3" checks the box tagged with key value 3. If the key is absent the area stays
        ' None and no area box is checked.
        If ltEcoInfo.TryGetValue(DocumentLongTermEcoKeys.断熱等性能等級_地域区分, unitThermalAreaTypeKey) Then
            selectedArea = CInt(unitThermalAreaTypeKey)
            For Each areaControl As Control In Me._areaGroupBox.Controls
                If TypeOf areaControl Is CheckBox AndAlso CInt(areaControl.Tag) = selectedArea Then
                    CType(areaControl, CheckBox).Checked = True
                    Exit For
                End If
            Next
        End If

        ' When credentialCompleted is True, the new-standard, condensation and heat-bridge
        ' controls keep their reset values.
        If Not credentialCompleted Then
            ' Performance standard and specification standard are mutually exclusive here. The UA
            ' and ηA flags are read only under the performance standard, and the specification box
            ' is checked only when the performance flag is absent.
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_性能基準) Then
                '基準(表示順に確認)
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_性能基準) Then
                    Me._newStandardCheckBox1.Checked = True
                End If
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_UAの基準に適合) Then
                    Me._newStandardUACheckBox.Checked = True
                End If
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_ηAの基準に適合) Then
                    Me._newStandardηACheckBox.Checked = True
                End If
            ElseIf ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_仕様基準) Then
                Me._newStandardCheckBox3.Checked = True
            End If

            ' Vapour-barrier values are read only when the fiber-insulator flag is stored,
            ' matching StorePage, which writes them only under that box.
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_繊維系断熱材) Then
                Me._fiberHeatInsulatorCheckBox.Checked = True
                '防湿層設置
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_設置) Then
                    Me._vapourBarrierCheckBox1.Checked = True
                End If
                '除外規定
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_除外規定適用) Then
                    Me._vapourBarrierCheckBox2.Checked = True
                End If
                '認定書
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定書の活用) Then
                    Me._vapourBarrierCheckBox3.Checked = True
                    'Textbox:防湿層認定番号
                    Me._vapourBarrierTextBox.Text = ltEcoInfo.GetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定番号)
                    '方法
                    If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_型式認定) Then
                        Me._vapourBarrierCheckBox4.Checked = True
                    ElseIf ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_特認) Then
                        Me._vapourBarrierCheckBox5.Checked = True
                    Else
                        ' No method flag is stored but a number is present, so the
                        ' special-approval box is checked. Without a method box RefreshEnableState
                        ' would disable the number field, because it enables that field only when
                        ' the certificate box and one of the two method boxes are checked.
                        If Me._vapourBarrierTextBox.Text.Length > 0 Then
                            Me._vapourBarrierCheckBox5.Checked = True
                        End If
                    End If
                End If
            End If

            '通気層
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_設置) Then
                Me._aeratedZoneCheckBox1.Checked = True
            End If
            '除外規定
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_除外規定適用) Then
                Me._aeratedZoneCheckBox2.Checked = True
            End If
            '認定書
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定書の活用) Then
                ' The aerated-zone certificate follows the same pattern as the vapour barrier:
                ' type approval first, then special approval, and special approval by default when
                ' only a number exists.
                Me._aeratedZoneCheckBox3.Checked = True
                'Textbox:通気層認定番号
                Me._aeratedZoneTextBox.Text = ltEcoInfo.GetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定番号)
                '方法
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_型式認定) Then
                    Me._aeratedZoneCheckBox4.Checked = True
                ElseIf ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_特認) Then
                    Me._aeratedZoneCheckBox5.Checked = True
                Else
                    If Me._aeratedZoneTextBox.Text.Length > 0 Then
                        Me._aeratedZoneCheckBox5.Checked = True
                    End If
                End If
            End If
            '断熱材の施工
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_断熱材の施工) Then
                Me._heatInsulatorCheckBox.Checked = True
            End If

            '熱橋部対策
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_断熱補強有り) Then
                Me._heatBridgeCheckBox1.Checked = True
            End If
            '除外規定
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_除外規定適用) Then
                Me._heatBridgeCheckBox2.Checked = True
            End If
            '認定書
            If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定書等) Then
                ' The heat-bridge certificate uses the same method and default-to-special-approval
                ' rule as the other two certificate groups.
                Me._heatBridgeCheckBox3.Checked = True
                '認定番号
                Me._heatBridgeTextBox.Text = ltEcoInfo.GetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定番号)
                '方法
                If ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_型式認定) Then
                    Me._heatBridgeCheckBox4.Checked = True
                ElseIf ltEcoInfo.GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_特認) Then
                    Me._heatBridgeCheckBox5.Checked = True
                Else
                    If Me._heatBridgeTextBox.Text.Length > 0 Then
                        Me._heatBridgeCheckBox5.Checked = True
                    End If
                End If
            End If
        End If

        ltEcoInfo = Nothing
        ' Description selections are loaded after the controls. The flag is then cleared, and
        ' RefreshPage's RefreshEnableState call performs the first full layout with the loaded
        ' values.
        Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermEco)

        '再設定終了
        Me._pageInitializing = False
    End Sub

    ''' <summary>
    ''' Moves the description panel into the container's description host only if it is not already
    ''' there. The host is sized to the panel's height and placed at the bottom of the split
    ''' container's first panel. With a client height of 600 and a panel height of 120, for example,
    ''' the host's top becomes 480.
    ''' </summary>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        If container.Parent IsNot Me._mainEcoForm.ContainerForm.DescriptionContainer Then
            container.Parent = Me._mainEcoForm.ContainerForm.DescriptionContainer
            Me._mainEcoForm.ContainerForm.DescriptionContainer.Height = container.Height
            Me._mainEcoForm.ContainerForm.DescriptionContainer.Location = New Point(Me._mainEcoForm.ContainerForm.DescriptionContainer.Left, _
                                  Me._mainEcoForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainEcoForm.ContainerForm.DescriptionContainer.Height)
            container.Dock = DockStyle.Fill
            container.Visible = True
        End If
    End Sub

#Region " 標準設定メソッドのオーバーライド "

    ''' <summary>
    ''' On closing, the description panel is released from the shared container and its selections
    ''' are saved to LongTermEco.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ' 記載図書リリース
        Me.ReleaseDescription(Me._descriptionPanel)

        '記載図書の選択を文書へ格納
        Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermEco)
    End Sub

    ''' <summary>
    ''' Writes only "True" flags and non-empty numbers; no "False" value is written here. When both
    ''' credential boxes are checked, only the whole-building flag is stored. The condensation and
    ''' heat-bridge sections are written according to _visibleContainers, the block list from the
    ''' last RefreshStatus pass.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        '変数初期化
        Dim ltEcoInfo As DocumentLongTermEco

        ltEcoInfo = Me._document.LongTermEco

        '認定書チェック
        If Me._credentialCheckBox.Checked OrElse Me._credentialPartCheckBox.Checked Then
            If Me._credentialCheckBox.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用, "True")
            ElseIf Me._credentialPartCheckBox.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用_住宅部分, "True")
            End If
            If Me._credentialMethodCheckBox1.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_製造者認証, "True")
            End If
            If Me._credentialMethodCheckBox2.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_型式認定, "True")
            End If
            If Me._credentialMethodCheckBox3.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_特認, "True")
            End If
            If Me._credentialNumberTextBox.Text.Length > 0 Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_認定番号, Me._credentialNumberTextBox.Text)
            End If

            If Me._licenseCheckBox.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_結露対策防止, "True")
            End If
        End If

        'ただし文書にはすべて記録する
        Dim selectedArea As ZALLALORConstants.ThermalAreaTypeKeys

        selectedArea = ZALLALORConstants.ThermalAreaTypeKeys.None
        '地域区分
        If Me._areaCheckManager.CheckedItem IsNot Nothing Then
            ' The area is stored as the integer string of its key, the same form that SetData
            ' parses back.
            selectedArea = CInt(Me._areaCheckManager.CheckedItem.Tag)
            ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_地域区分, CInt(selectedArea).ToString)
        End If
        ' New-standard values are stored only without a whole-building credential, which is also
        ' the only case in which RefreshStatus shows that block.
        If Me._credentialCheckBox.Checked = False Then
            '新たな基準への適応
            If Me._newStandardCheckBox1.Checked Then
                '適用する基準(建築主性能基準)
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_性能基準, "True")
                '外皮平均熱貫流率
                If Me._newStandardUACheckBox.Checked Then
                    ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_UAの基準に適合, "True")
                End If
                '冷房期の平均日射熱取得率
                If Me._newStandardηACheckBox.Checked Then
                    ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_ηAの基準に適合, "True")
                End If
                '適用する基準(建築主仕様基準)
            ElseIf Me._newStandardCheckBox3.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_仕様基準, "True")
            End If
        End If

        ' When no layout pass has built the visible-block list yet, one is run here before the
        ' list is consulted.
        If Me._visibleContainers Is Nothing Then
            Me.RefreshStatus()
        End If

        '結露防止対策
        '繊維系断熱材等
        If Me._visibleContainers.Contains(Me._blockVapourBarrierPanel) AndAlso Me._fiberHeatInsulatorCheckBox.Checked Then
            ' Vapour-barrier data counts only when its block was shown in the last layout and the
            ' fiber-insulator box is checked.
            ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_繊維系断熱材, "True")
            ' 防湿層 設置
            If Me._vapourBarrierCheckBox1.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_設置, "True")
            End If
            ' 除外規定
            If Me._vapourBarrierCheckBox2.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_除外規定適用, "True")
            End If
            ' 認定書
            If Me._vapourBarrierCheckBox3.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定書の活用, "True")
                '型式認定or特認
                If Me._vapourBarrierCheckBox4.Checked OrElse Me._vapourBarrierCheckBox5.Checked Then
                    ' The method flag and the number are stored only when a method box is checked,
                    ' the same condition under which the number field is enabled. Type approval
                    ' wins if both boxes somehow report checked.
                    If Me._vapourBarrierCheckBox4.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_型式認定, "True")
                    ElseIf Me._vapourBarrierCheckBox5.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_特認, "True")
                    End If
                    '認定番号
                    If Me._vapourBarrierTextBox.Text.Length > 0 Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定番号, Me._vapourBarrierTextBox.Text)
                    End If
                End If
            End If
        End If

        ' Aerated-zone values are stored whenever its block was part of the last layout; it has no
        ' parent box like the fiber insulator.
        If Me._visibleContainers.Contains(Me._blockAeratedZonePanel) Then
            '通気層設置
            If Me._aeratedZoneCheckBox1.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_設置, "True")
            End If
            If Me._aeratedZoneCheckBox2.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_除外規定適用, "True")
            End If
            ' 認定書
            If Me._aeratedZoneCheckBox3.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定書の活用, "True")
                '型式認定or特認
                If Me._aeratedZoneCheckBox4.Checked OrElse Me._aeratedZoneCheckBox5.Checked Then
                    If Me._aeratedZoneCheckBox4.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_型式認定, "True")
                    ElseIf Me._aeratedZoneCheckBox5.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_特認, "True")
                    End If
                    '認定番号
                    If Me._aeratedZoneTextBox.Text.Length > 0 Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定番号, Me._aeratedZoneTextBox.Text)
                    End If
                End If
            End If
        End If

        ' 断熱材の施工 設置
        If Me._selected_RC AndAlso Me._heatInsulatorCheckBox.Checked Then
            ' Insulation work is stored only when the structure flag is set, because RefreshStatus
            ' clears and hides that box otherwise.
            ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_断熱材の施工, "True")
        End If

        'RC以外(木造・軽量C)はこの項目ごと表示にのぼらない
        If Me._visibleContainers.Contains(Me._blockHeatBridgePanel) AndAlso Me._selected_RC Then
            ' 断熱補助あり
            If Me._heatBridgeCheckBox1.Checked Then
                ' Heat-bridge values need both the shown block and the structure flag, and they
                ' use the same method-and-number rule as the other certificates.
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_断熱補強有り, "True")
            End If
            ' 除外規定
            If Me._heatBridgeCheckBox2.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_除外規定適用, "True")
            End If
            ' 認定書
            If Me._heatBridgeCheckBox3.Checked Then
                ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定書等, "True")
                '型式認定or特認
                If Me._heatBridgeCheckBox4.Checked OrElse Me._heatBridgeCheckBox5.Checked Then
                    If Me._heatBridgeCheckBox4.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_型式認定, "True")
                    ElseIf Me._heatBridgeCheckBox5.Checked Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_特認, "True")
                    End If
                    '認定番号
                    If Me._heatBridgeTextBox.Text.Length > 0 Then
                        ltEcoInfo.SetValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定番号, Me._heatBridgeTextBox.Text)
                    End If
                End If
            End If
        End If

        ' Description selections are saved after the field values.
        ltEcoInfo = Nothing
        '記述選択状態を文書に反映する
        Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermEco)
    End Sub

    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        ' After the base reset, the work panel is scrolled back to the top and enabling and layout
        ' are recomputed.
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Me.RefreshEnableState()
    End Sub

    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        '地域選択ボタン
        Dim prefecture, city As String
        ' The region reference button is disabled only when both prefecture and city are missing
        ' or empty; either one alone is enough to enable it.
        prefecture = Me._root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        city = Me._root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        If (prefecture Is Nothing OrElse prefecture.Length = 0) And _
                (city Is Nothing OrElse city.Length = 0) Then
            Me._referZoneAreaButton.Enabled = False
        Else
            Me._referZoneAreaButton.Enabled = True
        End If

        ' _selected_RC is True when the main structure value or the partial-structure value parses
        ' to 4, 5 or 8. Unparseable or missing values leave 0, and every other code leaves the
        ' flag False. For example, structure "6" with partial "5" gives True.
        Me._selected_RC = False
        With Me._document.ApplicationBuilding
            'memo:ドキュメントからの情報収集 複合構造は現状無視

            Dim constructionOrPartition As Integer
            constructionOrPartition = 0
            Integer.TryParse(.GetValue(DocumentApplicationBuildingKeys.構造), constructionOrPartition)
            Select Case constructionOrPartition
                Case 4, 5, 8
                    Me._selected_RC = True
                Case 0, 6, 7
            End Select
            constructionOrPartition = 0
            Integer.TryParse(.GetValue(DocumentApplicationBuildingKeys.一部), constructionOrPartition)
            Select Case constructionOrPartition
                Case 4, 5, 8
                    Me._selected_RC = True
                Case 0, 6, 7
            End Select
        End With

        ' Area labels and positions are refreshed before SetData so that loading checks the boxes
        ' in their final layout.
        Me.RefreshArea()

        Me.SetData()

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Me.RefreshEnableState()
    End Sub

#End Region

#Region " プライベートメソッド "
    ''' <summary>ランク情報の反映</summary>
    Private Sub ReflectionRank()
        If Me.PageResetting Then Exit Sub

        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Numbers the area boxes 1–8 and lines them up left to right at the first found box's height.
    ''' Each box is placed at the previous found box's Right plus both margins; a previous Right of
    ''' 60 with margins 3 and 3 gives Left 66. Missing names are skipped, so the next box follows
    ''' the last one found.
    ''' </summary>
    Private Sub RefreshArea()
        Dim areaCheckBox As Control
        Dim previous As Control
        areaCheckBox = Nothing
        previous = Nothing

        For i As Integer = 1 To 8
            areaCheckBox = Me.GetCheckBoxByName("_areaCheckBox" & i.ToString, Me._areaGroupBox)
            If areaCheckBox IsNot Nothing Then
                areaCheckBox.Text = i.ToString
                If previous IsNot Nothing Then _
                    areaCheckBox.Location = New Point(previous.Right + previous.Margin.Right + areaCheckBox.Margin.Left, previous.Top)
                previous = areaCheckBox
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ordered list of the block panels to show. The list order is the top-to-bottom order on
    ''' screen, and StorePage also reads the list.
    ''' </summary>
    Private _visibleContainers As List(Of Control)
    ''' <summary>
    ''' Skips during reset or SetData. Otherwise it rebuilds the visible-block list from the current
    ''' selections and clears values in blocks that are about to be hidden. It then stacks the
    ''' chosen blocks below the header and hides every other block panel.
    ''' </summary>
    Private Sub RefreshStatus()
        If Me.PageResetting Or Me._pageInitializing Then Exit Sub

        Dim workTop As Integer
        Dim scrollValue As Integer
        Dim selectedArea As ZALLALORConstants.ThermalAreaTypeKeys
        Dim containers As Control

        Me._visibleContainers = New List(Of Control)
        selectedArea = ZALLALORConstants.ThermalAreaTypeKeys.None
        If Me._areaCheckManager.CheckedItem IsNot Nothing Then
            selectedArea = Me._areaCheckManager.CheckedItem.Tag
        End If

        Me._visibleContainers.Add(Me._blockCredentialPanel)

        '解除するコントロールは折りたたみ前に使用可能にしておく
        If Me._credentialMethodCheckBox2.Checked Then
            Me._licenseTitleLabel.Visible = True
            Me._licenseCheckBox.Visible = True
            Me._blockCredentialPanel.Size = New Size(Me._blockCredentialPanel.Width, Me._licenseCheckBox.Bottom + Me._licenseCheckBox.Margin.Bottom)
        Else
            '	   型式・特認以外の時"「結露対策防止を含んだ型式認定」を取得している"チェックボックスを非表示
            Me._licenseTitleLabel.Visible = False
            Me._licenseCheckBox.Visible = False
            '	   またテキストボックスの位置までパネルの尺を切り詰める
            Me._blockCredentialPanel.Size = New Size(Me._blockCredentialPanel.Width, Me._credentialNumberTextBox.Bottom + Me._credentialNumberTextBox.Margin.Bottom)
        End If

        ' With neither credential box checked, every method box, the license box and the
        ' credential number are cleared.
        If (Me._credentialCheckBox.Checked Or Me._credentialPartCheckBox.Checked) = False Then
            '認定書チェックがない場合、関連項目全て解除
            Me._credentialMethodCheckBox1.Checked = False
            Me._credentialMethodCheckBox2.Checked = False
            Me._credentialMethodCheckBox3.Checked = False
            Me._licenseCheckBox.Checked = False
            Me._credentialNumberTextBox.Text = ""
        End If

        'この時点で地域区分選択がないとそれ以降を表示しない
        Me._visibleContainers.Add(Me._blockAreaPanel)
        ' Without an area selection, only the credential and area blocks are listed.
        If Me._areaCheckManager.CheckedItem Is Nothing Then
        Else

            '新基準が適応されているもの
            If (Me._credentialMethodCheckBox1.Checked Or (Me._credentialMethodCheckBox2.Checked And Me._licenseCheckBox.Checked And Me._credentialCheckBox.Checked)) AndAlso _
                Me._credentialPartCheckBox.Checked = False Then
                '新たな基準への適応
            Else
                ' The empty branch above adds no more blocks for manufacturer certification, or
                ' for type approval with license and whole-building credential, as long as no
                ' part-building credential is checked. Otherwise the new-standard block is added
                ' only when the whole-building credential is unchecked.
                If Me._credentialCheckBox.Checked = False Then
                    Me._visibleContainers.Add(Me._blockNewStandardPanel)
                    '仕様基準 非表示には出来ず
                    Me._newStandardCheckBox3.Visible = True
                    'パネル縮小
                    Me._blockNewStandardPanel.Size = New Size(Me._blockNewStandardPanel.Width, 85)

                    '建築主判断基準(5)未選択なら'仕様基準の中の parnel を表示しない
                    '「判断基準」が選択されている時のみ建築主判断基準の下の○を表示する
                    If Me._newStandardCheckBox1.Checked Then
                        Me._visibleContainers.Add(Me._blockNewStandard1stPanel)
                        Me._blockNewStandard1stGroupBox.Text = "性能基準"
                    End If

                    '地域区分
                    'UA : 1 - 7
                    Me._newStandardUACheckBox.Enabled = (CInt(selectedArea) >= 1 And CInt(selectedArea) <= 7)
                    ' UA stays enabled for area values 1–7 and ηA for 5–8, and a disabled box is
                    ' also unchecked. Area 2 leaves only UA enabled, area 6 enables both, and area
                    ' 8 enables only ηA.
                    If Me._newStandardUACheckBox.Enabled = False Then Me._newStandardUACheckBox.Checked = False
                    'ηA : 5 - 8
                    Me._newStandardηACheckBox.Enabled = (CInt(selectedArea) >= 5 And CInt(selectedArea) <= 8)
                    If Me._newStandardηACheckBox.Enabled = False Then Me._newStandardηACheckBox.Checked = False
                End If

                ''結露防止条件が必要か　リストに
                Me._visibleContainers.Add(Me._blockCondensationPanel)

                '   繊維系断熱材 が選択されているとき断熱のチェックを表示する
                If Me._fiberHeatInsulatorCheckBox.Checked Then
                    ' Fiber insulator checked shows the vapour-barrier block. Unchecked, it clears
                    ' that block's three option boxes and its number.
                    Me._visibleContainers.Add(Me._blockVapourBarrierPanel)
                    ' 防湿層 子供は現状のまま

                Else
                    '折りたたみ前に使えない設定になる防湿層を全て解除
                    Me._vapourBarrierCheckBox1.Checked = False
                    Me._vapourBarrierCheckBox2.Checked = False
                    Me._vapourBarrierCheckBox3.Checked = False
                    Me._vapourBarrierTextBox.Text = ""
                End If

                ' 通気層は昔のまま
                Me._visibleContainers.Add(Me._blockAeratedZonePanel)
                ' The structure flag controls whether the insulation-work block and the
                ' heat-bridge block are listed. When the flag is off, their boxes and the
                ' heat-bridge number are cleared.
                If Me._selected_RC Then
                    Me._visibleContainers.Add(Me._blockHeatInsulatorPanel)
                Else
                    Me._heatInsulatorCheckBox.Checked = False
                End If
                'RC以外(木造・軽量C)はこの項目ごと表示にのぼらない
                If Me._selected_RC Then
                    Me._visibleContainers.Add(Me._blockHeatBridgePanel)
                Else
                    '条件が同時になくなるとき解除する
                    Me._heatBridgeCheckBox1.Checked = False
                    Me._heatBridgeCheckBox2.Checked = False
                    '3だけ認定番号をもっているので付属品も解除
                    Me._heatBridgeCheckBox3.Checked = False
                    Me._heatBridgeTextBox.Text = ""
                End If

            End If
        End If

        'ここから表示動作(順番を決めた上で動かす)
        Me._workAreaPanel.SuspendLayout()
        ' The scroll position is saved and AutoScroll is turned off while blocks are moved. Both
        ' are restored after positioning, so the view does not jump.
        scrollValue = Me._workAreaPanel.VerticalScroll.Value
        Me._workAreaPanel.AutoScroll = False
        Me._workAreaPanel.Refresh()
        workTop = Me._displayItemHeaderLabel1.Bottom
        ' Stacks blocks from the header's bottom, each as wide as the panel's client area. With a
        ' header bottom of 30 and blocks 100 and 85 high, the tops are 30 and 130, and the panel
        ' height becomes 225.
        For Each containers In Me._visibleContainers
            containers.Visible = True
            containers.Location = New Point(0, workTop)
            containers.Width = Me._workAreaPanel.ClientSize.Width
            workTop = containers.Bottom
        Next
        Me._workAreaPanel.Size = New Size(Me._workAreaPanel.Width, workTop + 10)

        ' 表示されていない箱を丸ごと隠す
        For Each containers In Me._workAreaPanel.Controls
            If TypeOf containers Is Panel AndAlso containers.Name.IndexOf("_block") >= 0 Then
                If Me._visibleContainers.Contains(containers) = False Then containers.Visible = False
            End If
        Next
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.VerticalScroll.Value = scrollValue
        Me._workAreaPanel.ResumeLayout(True)

        ' タブを再設定する
        Me.InitializeTabIndex(Me)
    End Sub

    ''' <summary>各コントロールの使用可否の更新処理を行います.</summary>
    Private Sub RefreshEnableState()
        ' The layout pass runs first, then enabling. The credential method group is enabled while
        ' either credential box is checked, and the credential number field only while a method
        ' box is selected.
        Me.RefreshStatus()
        ' 認定書をもとに方法をアクティブにし、選択のないものは未選択に、
        ' 型式等は選択されているものがあれば番号を有効
        Me._credentialCheckGroupManager.SetEnabled(Me._credentialCheckBox.Checked Or Me._credentialPartCheckBox.Checked)
        Me._credentialNumberTextBox.Enabled = Me._credentialCheckGroupManager.CheckedItem IsNot Nothing

        Dim selectedArea As ZALLALORConstants.ThermalAreaTypeKeys
        selectedArea = ZALLALORConstants.ThermalAreaTypeKeys.None
        If Me._areaCheckManager.CheckedItem IsNot Nothing Then
            selectedArea = Me._areaCheckManager.CheckedItem.Tag
        End If
        ' The performance-standard box needs a selected area and is unchecked when none is
        ' selected; the specification-standard box is always enabled.
        If selectedArea <> ZALLALORConstants.ThermalAreaTypeKeys.None Then
            Me._newStandardCheckBox1.Enabled = True
        Else
            Me._newStandardCheckBox1.Enabled = False
            Me._newStandardCheckBox1.Checked = False
        End If
        Me._newStandardCheckBox3.Enabled = True
        '通気層は認定書をチェックしないと活性化させない
        Me._aeratedZoneTextBox.Enabled = Me._aeratedZoneCheckBox3.Checked
        ' In each certificate group, the method boxes follow the certificate box. The number field
        ' needs the certificate box and one method box checked.
        Me._aeratedZoneCheckBox4.Enabled = Me._aeratedZoneCheckBox3.Checked
        Me._aeratedZoneCheckBox5.Enabled = Me._aeratedZoneCheckBox3.Checked
        Me._aeratedZoneTextBox.Enabled = Me._aeratedZoneCheckBox3.Checked AndAlso (Me._aeratedZoneCheckBox4.Checked OrElse Me._aeratedZoneCheckBox5.Checked)
        Me._vapourBarrierCheckBox4.Enabled = Me._vapourBarrierCheckBox3.Checked
        Me._vapourBarrierCheckBox5.Enabled = Me._vapourBarrierCheckBox3.Checked
        Me._vapourBarrierTextBox.Enabled = Me._vapourBarrierCheckBox3.Checked AndAlso (Me._vapourBarrierCheckBox4.Checked OrElse Me._vapourBarrierCheckBox5.Checked)
        Me._heatBridgeCheckBox4.Enabled = Me._heatBridgeCheckBox3.Checked
        Me._heatBridgeCheckBox5.Enabled = Me._heatBridgeCheckBox3.Checked
        Me._heatBridgeTextBox.Enabled = Me._heatBridgeCheckBox3.Checked AndAlso (Me._heatBridgeCheckBox4.Checked OrElse Me._heatBridgeCheckBox5.Checked)
    End Sub
#End Region

#Region " プライベートフィールド "
    ''' <summary>
    ''' The parent eco form raises TabPageClicked and provides MainTab and ContainerForm for tab
    ''' switching and for hosting the description panel.
    ''' </summary>
    Private WithEvents _mainEcoForm As LongTermEco = Nothing
    ''' <summary>認定書等の選択を管理 推定等は相互排他</summary>
    Private WithEvents _credentialCheckManager As CheckGroupManager = Nothing
    ''' <summary>型式認定　特認の選択を管理</summary>
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>地域選択の管理</summary>
    Private WithEvents _areaCheckManager As CheckGroupManager = Nothing
    ''' <summary>「新たな基準」の管理</summary>
    Private WithEvents _newStandardCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>通気層認定書の取得方法　型式認定 or 特認の選択を管理</summary>
    Private WithEvents _aeratedZoneCredentialCheckManager As CheckGroupManager = Nothing
    ''' <summary>防湿層認定書の取得方法　型式認定 or 特認の選択を管理</summary>
    Private WithEvents _vapourBarrierCredentialCheckManager As CheckGroupManager = Nothing
    ''' <summary>熱橋部対策認定書の型式認定 or 特認の選択を管理</summary>
    Private WithEvents _heatBridgeCredentialCheckManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' True only while SetData loads values, so that RefreshStatus returns early instead of
    ''' reacting to each programmatic check.
    ''' </summary>
    Private _pageInitializing As Boolean = False
    ''' <summary>構造依存データ</summary>
    Private _selected_RC As Boolean = False

#End Region

End Class
End Namespace
