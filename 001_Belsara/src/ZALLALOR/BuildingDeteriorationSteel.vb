' Edits the steel-frame part of a building's deterioration-reduction data on one tab of a
' BuildingDeterioration form. It moves values between check boxes and text boxes and the
' document's BuildingDeterioration key/value store. RefreshPage loads the controls through SetData
' and then RefreshEnableState, and StorePage writes them back. Each check-change handler reruns
' RefreshEnableState, so enabled state and panel layout follow the credential box, the chosen rank
' and the under-floor ventilation box. The chosen rank decides what StorePage keeps: above 1 the
' rust, damp-proofing, ventilation and attic items; at 1 only the other-structure-member flag; and
' while the credential box is checked none of these detail items.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class BuildingDeteriorationSteel
    Inherits BuildingWorkPageFormBase

    ''' <summary>
    ''' The owning tab form. The input check uses its MainTab to bring this page's tab forward,
    ''' ConnectDescription uses its ContainerForm to host the description panel, and its
    ''' TabPageClicked event is handled below.
    ''' </summary>
    Private WithEvents _mainDeteriorationForm As BuildingDeterioration = Nothing

    ''' <summary>
    ''' Rank boxes. Their Tags are not set here, yet StorePage and RefreshEnableState cast the
    ''' checked box's Tag to Integer and treat it as the rank, and SetData searches the group by
    ''' rank value.
    ''' </summary>
    Private WithEvents _rankCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _atticSpaceVentilationCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Groups the three credential-method boxes. The input check reads this group's CheckedItem to
    ''' decide whether a certification number is required.
    ''' </summary>
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' The three steel-width groups (general, column base, other) each hold four boxes whose Tags
    ''' are document keys. StorePage loops over each group's Items and writes every box under its
    ''' own Tag.
    ''' </summary>
    Private WithEvents _steelWidthGeneralCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _steelWidthPedestalCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _steelWidthOtherCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Damp-proofing method boxes. They carry no Tag and are stored one by one.
    ''' </summary>
    Private WithEvents _dampproofMethodCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Detail boxes that RefreshEnableState enables only while the under-floor ventilation box is
    ''' checked.
    ''' </summary>
    Private WithEvents _underFloorVentilationCheckGroupManger As CheckGroupManager = Nothing

    ''' <summary>
    ''' 新しいインスタンスを作成します。(デザイナー用)
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub New()
        ' Only the controls are built here. The check groups, control Tags and the owning form are
        ' assigned only in the other constructor.
        MyBase.New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' 新しいインスタンスを作成します。
    ''' </summary>
    ''' <param name="root"></param>
    ''' <param name="containerKeyValue"></param>
    ''' <remarks>
    ''' </remarks>
    Public Sub New(ByVal root As Root, _
                   ByVal containerKeyValue As WorkPageContainerKeys, _
                   ByVal deteriorationForm As BuildingDeterioration)
        ' The base is initialised with the root and container key before InitializeComponent, and
        ' the controls must exist before any Tag or group setup below touches them.
        MyBase.New(root, containerKeyValue)
        InitializeComponent()

        ' Kept first because validation and ConnectDescription both reach the shared tab control
        ' and container through this reference.
        Me._mainDeteriorationForm = deteriorationForm

        Me.ActiveBuildingDocument = _root.ActiveDocument.BuildingStructureReinforceConcrete
        Me._displayItemKey = WorkPageKeys.住棟_劣化の軽減
        ' The display key chosen just above selects the note text from FixedDatas, and that note
        ' is passed with the work area panel into the base initialisation.
        Me.InitializeBuildingForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, _
                                 Me._workAreaPanel)

        Me.InitializeControlDesignSettings(Me)
        Me.InitializeTabIndex(Me._workAreaPanel)

        ' Subscribing to the container's pre-menu event lets the input check cancel a menu action
        ' through its ByRef flag.
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

        ' The panel carries its description group key and each description control carries its
        ' item key. The panel is what LoadDescription, SaveDescription, ReleaseDescription and
        ' ConnectDescription receive.
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ2
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.立面図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.構造図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        ' Only the three method boxes go in this group. The master credential box stays outside it
        ' and is handled by its own CheckedChanged event.
        Me._credentialCheckGroupManager = New CheckGroupManager()
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox1)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox2)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox3)

        Me._rankCheckGroupManager = New CheckGroupManager()
        Me._rankCheckGroupManager.AddItem(Me._rankCheckBox1)
        Me._rankCheckGroupManager.AddItem(Me._rankCheckBox2)
        Me._rankCheckGroupManager.AddItem(Me._rankCheckBox3)

        Me._steelWidthGeneralCheckGroupManager = New CheckGroupManager()
        Me._steelWidthGeneralCheckGroupManager.AddItem(Me._steelWidthGeneralCheckBox1)
        Me._steelWidthGeneralCheckGroupManager.AddItem(Me._steelWidthGeneralCheckBox2)
        Me._steelWidthGeneralCheckGroupManager.AddItem(Me._steelWidthGeneralCheckBox3)
        Me._steelWidthGeneralCheckGroupManager.AddItem(Me._steelWidthGeneralCheckBox4)

        ' Boxes 3 and 4 of each steel-width group also decide, in RefreshEnableState, whether that
        ' group's certification-number text box is enabled.
        Me._steelWidthGeneralCheckBox1.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置
        Me._steelWidthGeneralCheckBox2.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_その他
        Me._steelWidthGeneralCheckBox3.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定
        Me._steelWidthGeneralCheckBox4.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_特認

        Me._steelWidthPedestalCheckGroupManager = New CheckGroupManager()
        Me._steelWidthPedestalCheckGroupManager.AddItem(Me._steelWidthPedestalCheckBox1)
        Me._steelWidthPedestalCheckGroupManager.AddItem(Me._steelWidthPedestalCheckBox2)
        Me._steelWidthPedestalCheckGroupManager.AddItem(Me._steelWidthPedestalCheckBox3)
        Me._steelWidthPedestalCheckGroupManager.AddItem(Me._steelWidthPedestalCheckBox4)

        Me._steelWidthPedestalCheckBox1.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置
        Me._steelWidthPedestalCheckBox2.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_その他
        Me._steelWidthPedestalCheckBox3.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定
        Me._steelWidthPedestalCheckBox4.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_特認

        Me._steelWidthOtherCheckGroupManager = New CheckGroupManager()
        Me._steelWidthOtherCheckGroupManager.AddItem(Me._steelWidthOtherCheckBox1)
        Me._steelWidthOtherCheckGroupManager.AddItem(Me._steelWidthOtherCheckBox2)
        Me._steelWidthOtherCheckGroupManager.AddItem(Me._steelWidthOtherCheckBox3)
        Me._steelWidthOtherCheckGroupManager.AddItem(Me._steelWidthOtherCheckBox4)

        Me._steelWidthOtherCheckBox1.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置
        Me._steelWidthOtherCheckBox2.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_その他
        Me._steelWidthOtherCheckBox3.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定
        Me._steelWidthOtherCheckBox4.Tag = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_特認

        ' Damp-proofing boxes are grouped but no handler is attached to this group, so changing
        ' them does not trigger RefreshEnableState.
        Me._dampproofMethodCheckGroupManager = New CheckGroupManager()
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox1)
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox2)
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox3)

        Me._underFloorVentilationCheckGroupManger = New CheckGroupManager()
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox3)

        ' Sets enabled and visible state from the controls' initial values before any document
        ' data has been loaded.
        Me.RefreshEnableState()

    End Sub

    ''' <summary>
    ''' メインコンテナの WorkAreaPanel を取得します。
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Runs before the container acts on a menu button. It blocks the action when the credential
    ''' section is incomplete.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        '入力チェックを行う
        'チェックで問題がある項目があった時
        Dim errorControl As Control = Nothing

        ' Fails only when all three hold. For example, credential checked, method box 2 checked
        ' and an empty number box is an error. Credential checked with no method chosen passes
        ' even with an empty number. And evaluates every operand here.
        If Me._credentialCheckBox.Checked And Me._credentialCheckGroupManager.CheckedItem IsNot Nothing _
            And Me._credentialNumberTextBox.Text.Length = 0 Then

            errorControl = Me._credentialNumberTextBox

        End If

        If errorControl IsNot Nothing Then
            ' Switches the main tab to the page whose Tag is this form, so the control about to
            ' receive focus is visible. The loop stops at the first match.
            If _mainDeteriorationForm.MainTab.SelectedTab.Tag IsNot Me Then
                For Each page As TabPage In _mainDeteriorationForm.MainTab.TabPages
                    If page.Tag Is Me Then
                        _mainDeteriorationForm.MainTab.SelectedTab = page
                        Exit For
                    End If
                Next
            End If
            ' cancel is ByRef, so setting it tells the container to skip the menu action.
            cancel = True
            errorControl.Focus()

            ' The message names only the certification number, since that is the only case this
            ' check detects.
            MessageBox.Show("認定番号を入力してください。", _
             Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' データをコントロールに反映します。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub SetData()
        'コントロールをクリア
        Me.ResetControlValues(Me)

        '設定。
        With Me._document.BuildingDeterioration

            ' When the credential flag is present, the method boxes and number are loaded from
            ' their keys. Otherwise every credential control is cleared explicitly.
            If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用) Then
                Me._credentialCheckBox.Checked = True
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証) Then
                    Me._credentialMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定) Then
                    Me._credentialMethodCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認) Then
                    Me._credentialMethodCheckBox3.Checked = True
                End If
                ' GetValue supplies the text directly; whatever it returns for a missing key ends
                ' up in the box.
                Me._credentialNumberTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)

            Else
                Me._credentialCheckBox.Checked = False
                Me._credentialMethodCheckBox1.Checked = False
                Me._credentialMethodCheckBox2.Checked = False
                Me._credentialMethodCheckBox3.Checked = False
                Me._credentialNumberTextBox.Text = ""
            End If

            '等級
            Dim rank As Integer = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)

            ' Looks the rank up by Tag value. The Select Case that follows then checks boxes by
            ' position, where rank 3 checks box 1, rank 2 checks box 2 and rank 1 checks box 3.
            Dim rankCheckBox As CheckBox = _rankCheckGroupManager.FindTag(rank, True)
            If rankCheckBox IsNot Nothing Then
                rankCheckBox.Checked = True
            End If
            Select Case rank
                Case 3
                    Me._rankCheckBox1.Checked = True
                Case 2
                    Me._rankCheckBox2.Checked = True
                Case 1
                    Me._rankCheckBox3.Checked = True
                ' Any rank other than 1 to 3, such as 0 or a stored 4, leaves all three rank boxes
                ' unchecked.
                Case Else
                    Me._rankCheckBox1.Checked = False
                    Me._rankCheckBox2.Checked = False
                    Me._rankCheckBox3.Checked = False
            End Select

            ' Detail items are loaded for any positive rank. At rank 0 only the other-structure
            ' box is touched, and ResetControlValues has already cleared the rest.
            If rank > 0 Then

                '防錆措置
                Me._steelWidthGeneralCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
                Me._steelWidthGeneralCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_その他)
                Me._steelWidthGeneralCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定)
                Me._steelWidthGeneralCheckBox4.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_特認)
                Me._steelWidthGeneralTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号)

                Me._steelWidthPedestalCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
                Me._steelWidthPedestalCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_その他)
                Me._steelWidthPedestalCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定)
                Me._steelWidthPedestalCheckBox4.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_特認)
                Me._steelWidthPedestalTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号)

                Me._steelWidthOtherCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)
                Me._steelWidthOtherCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_その他)
                Me._steelWidthOtherCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定)
                Me._steelWidthOtherCheckBox4.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_特認)
                Me._steelWidthOtherTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号)

                '防湿措置
                Me._dampproofMethodCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
                Me._dampproofMethodCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
                Me._dampproofMethodCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)

                '換気措置
                Me._underFloorVentilationCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置)

                ' Details are read only when the parent ventilation flag loaded as checked. This
                ' mirrors StorePage, which removes all detail keys whenever the parent is
                ' unchecked.
                If Me._underFloorVentilationCheckBox.Checked Then
                    Me._underFloorVentilationDetailCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                    Me._underFloorVentilationDetailCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                    Me._underFloorVentilationDetailCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)

                Else
                    Me._underFloorVentilationDetailCheckBox1.Checked = False
                    Me._underFloorVentilationDetailCheckBox2.Checked = False
                    Me._underFloorVentilationDetailCheckBox3.Checked = False
                End If
                ' Insulation is read from the under-floor ventilation key, the same key StorePage
                ' writes. The similarly named damp-proofing insulation keys are the ones StorePage
                ' deletes.
                Me._basicInsulationCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)
                Me._atticSpaceVentilationCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
                Me._atticSpaceVentilationCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)

                '鉄骨_その他の構造部材 
                Me._otherStructureMaterialCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)
            Else
                Me._otherStructureMaterialCheckBox.Checked = False
            End If

        End With

        '記載図書
        Me.LoadDescription(Me._descriptionPanel, Me._document.BuildingDeterioration)
    End Sub


    ''' <summary>
    ''' 編集を無効化します。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub ResetPage()
        ' Does not reload data. It only scrolls the work area to the top and recomputes enabled
        ' and visible state from the current control values.
        MyBase.ResetPage()

        'WorkAreaPanel のスクロール位置を一番上に
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        '状態を更新
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' 登録されている情報を元に、内容物をリフレッシュします。
    ''' </summary>
    ''' <remarks>
    ''' このメソッドは多い頻度で実行されるため、実行速度が求められます。
    ''' </remarks>
    Public Overrides Sub RefreshPage()

        ' Base refresh runs first, then SetData repopulates the controls. The final
        ' RefreshEnableState makes the enabled text boxes and panel layout match the freshly
        ' loaded checks.
        MyBase.RefreshPage()

        SetData()

        'WorkAreaPanel のスクロール位置を一番上に
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        '状態を更新
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' description コンテナの接続を行う。
    ''' </summary>
    ''' <param name="container"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ConnectDescription(ByVal container As Control)
        ' Reparents only once. If the panel already sits in the shared description container,
        ' nothing is moved or resized.
        If Not container.Parent Is _mainDeteriorationForm.ContainerForm.DescriptionContainer Then
            container.Parent = _mainDeteriorationForm.ContainerForm.DescriptionContainer
            _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
            ' Anchors the container to the bottom of the split container's first panel. For
            ' example, a 600-pixel client height and a 150-pixel description panel put its top at
            ' 450.
            _mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = _
                New Point(_mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, _
                _mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height _
                - _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)
            container.Dock = DockStyle.Fill
            container.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' ページが閉じようとしているときの処理を行います。
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        ' The description panel is released from the shared container before its values are saved
        ' back to the document.
        MyBase.WorkPageClosing()

        '記載図書
        Me.ReleaseDescription(Me._descriptionPanel)
        Me.SaveDescription(Me._descriptionPanel, Me._document.BuildingDeterioration)
    End Sub

    ''' <summary>
    ''' データをストアします。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub StorePage()
        ' Writes the controls into the document. Unchecked flags are removed rather than stored as
        ' false, so an absent key means false, which matches how SetData treats missing values.
        MyBase.StorePage()

        With Me._document.BuildingDeterioration
            '鉄骨_床下防湿措置_基礎断熱工法, 鉄骨_床下防湿措置_基礎断熱工法以外の項目は削除
            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_基礎断熱工法)
            ' These two damp-proofing insulation keys are always cleared. The insulation choice is
            ' kept only under the under-floor ventilation key further down.
            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_基礎断熱工法以外)

            '認定書等を使う時
            If Me._credentialCheckBox.Checked Then
                ' Boolean.TrueString stores the text "True" for every set flag on this page.
                .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用, Boolean.TrueString)
                If Me._credentialMethodCheckBox1.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証, Boolean.TrueString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証)
                End If
                If Me._credentialMethodCheckBox2.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定, Boolean.TrueString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定)
                End If
                If Me._credentialMethodCheckBox3.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認, Boolean.TrueString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認)
                End If
                ' An empty number removes the key instead of storing an empty string.
                If Me._credentialNumberTextBox.Text.Length > 0 Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号, Me._credentialNumberTextBox.Text)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
                End If
            Else
                ' With the credential box unchecked, all credential data is dropped in one call
                ' using the first and last credential keys as bounds.
                .RemoveRange(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用, DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
            End If

            '等級
            Dim rank As Integer = 0
            If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
                ' The checked rank box's Tag is cast to Integer and stored as text. The later
                ' branches rely on this local rank value.
                rank = CType(_rankCheckGroupManager.CheckedItem.Tag, Integer)
                .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_等級, rank.ToString)
            Else
                ' Without a rank, the other-structure flag cannot be kept either, so it is removed
                ' alongside the rank.
                .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)
                '鉄骨_その他構造部材 項目のみを削除
                .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)
            End If


            ' The credential branch is tested before rank. A checked credential box therefore
            ' removes all detail items whatever the rank.
            If Me._credentialCheckBox.Checked Then

                '防錆, 防湿, 小屋裏, その他構造部材の項目を削除
                .RemoveRange( _
                    DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置, _
                    DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)

            Else

                ' Only ranks above 1 keep the detailed rust, damp, ventilation and attic items,
                ' matching RefreshEnableState, which shows the main block only for those ranks.
                If rank > 1 Then
                    Dim check As CheckBox
                    Dim keys As DocumentBuildingDeteriorationKeys
                    '防錆措置
                    For Each check In Me._steelWidthGeneralCheckGroupManager.Items
                        ' Each box's Tag, set in the constructor, is its document key, so the loop
                        ' needs no per-box code.
                        keys = CType(check.Tag, DocumentBuildingDeteriorationKeys)
                        If check.Checked Then
                            .SetValue(keys, Boolean.TrueString)
                        Else
                            .RemoveValue(keys)
                        End If
                    Next

                    ' A number is kept only while its box is enabled, which RefreshEnableState
                    ' ties to box 3 or 4. For example, with only box 1 checked, typed text is
                    ' discarded and the key is removed.
                    If _steelWidthGeneralTextBox.Enabled AndAlso _steelWidthGeneralTextBox.Text.Length > 0 Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号, _steelWidthGeneralTextBox.Text)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号)
                    End If

                    For Each check In Me._steelWidthPedestalCheckGroupManager.Items
                        keys = CType(check.Tag, DocumentBuildingDeteriorationKeys)
                        If check.Checked Then
                            .SetValue(keys, Boolean.TrueString)
                        Else
                            .RemoveValue(keys)
                        End If
                    Next

                    If _steelWidthPedestalTextBox.Enabled AndAlso _steelWidthPedestalTextBox.Text.Length > 0 Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号, _steelWidthPedestalTextBox.Text)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号)
                    End If

                    For Each check In Me._steelWidthOtherCheckGroupManager.Items
                        keys = CType(check.Tag, DocumentBuildingDeteriorationKeys)
                        If check.Checked Then
                            .SetValue(keys, Boolean.TrueString)
                        Else
                            .RemoveValue(keys)
                        End If
                    Next

                    If _steelWidthOtherTextBox.Enabled AndAlso _steelWidthOtherTextBox.Text.Length > 0 Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号, _steelWidthOtherTextBox.Text)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号)
                    End If

                    If Me._dampproofMethodCheckBox1.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
                    End If
                    If Me._dampproofMethodCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
                    End If
                    If Me._dampproofMethodCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)
                    End If

                    '鉄骨_床下換気措置_換気措置
                    If Me._underFloorVentilationCheckBox.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置, Boolean.TrueString)

                        If Me._underFloorVentilationDetailCheckBox1.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                        End If
                        If Me._underFloorVentilationDetailCheckBox2.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                        End If
                        If Me._underFloorVentilationDetailCheckBox3.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
                        End If

                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)

                    End If
                    '鉄骨_床下換気措置_基礎断熱工法
                    If Me._basicInsulationCheckBox.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)

                    End If

                    '鉄骨_小屋裏換気_小屋裏有り
                    If Me._atticSpaceVentilationCheckBox1.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
                    End If

                    '鉄骨_小屋裏換気_小屋裏無し
                    If Me._atticSpaceVentilationCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)
                    End If

                Else
                    '防錆, 防湿, 小屋裏の項目を削除
                    .RemoveRange( _
                        DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置, _
                        DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)

                End If

                '鉄骨_その他の構造部材
                If rank > 0 AndAlso Me._otherStructureMaterialCheckBox.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材, Boolean.TrueString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)
                End If

            End If

        End With

        ' Description values are saved on every store, separately from the closing path that also
        ' saves them.
        Me.SaveDescription(Me._descriptionPanel, Me._document.BuildingDeterioration)
    End Sub

    ''' <summary>
    ''' Only the page whose tab was clicked attaches its description panel, so the shared
    ''' description area always shows the current tab's panel.
    ''' </summary>
    Private Sub _mainStructureForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
        '選択されたタブページでのみ、記載図書エリアをコネクトする。
        If selectedDetailForm Is Me Then
            Me.ConnectDescription(Me._descriptionPanel)
        End If
    End Sub

    ''' <summary>
    ''' Enabled状態を更新します。
    ''' </summary>
    Private Sub RefreshEnableState()
        ' Recomputes all dependent state from the current checks. Every handler and both refresh
        ' paths call it, so it must not alter any check values itself.
        Dim enabled As Boolean = Me._credentialCheckBox.Checked

        Me._credentialMethodCheckBox1.Enabled = enabled
        Me._credentialMethodCheckBox2.Enabled = enabled
        Me._credentialMethodCheckBox3.Enabled = enabled
        Me._credentialMethodLabel.Enabled = enabled
        Me._credentialNumberLabel.Enabled = enabled
        Me._credentialNumberTextBox.Enabled = enabled

        Dim rank As Integer = 0
        If _rankCheckGroupManager.CheckedItem IsNot Nothing Then
            ' The rank is read from the checked box's Tag as in StorePage; with nothing checked it
            ' stays 0.
            rank = CType(_rankCheckGroupManager.CheckedItem.Tag, Integer)
        End If

        Select Case rank
            Case Is > 1
                ' With credentials in use, both detail blocks are hidden, because StorePage
                ' discards their contents in that case.
                If Me._credentialCheckBox.Checked Then
                    Me._blockMainPanel.Visible = False
                    Me._blockOtherStructureMaterialPanel.Visible = False
                Else
                    Me._blockMainPanel.Visible = True
                    ' Places the other-structure block just below the main block. For example, a
                    ' main bottom of 400 with margins of 3 and 3 puts its top at 406.
                    Me._blockOtherStructureMaterialPanel.Location = New Point(Me._blockOtherStructureMaterialPanel.Left, Me._blockMainPanel.Bottom + Me._blockMainPanel.Margin.Bottom + Me._blockOtherStructureMaterialPanel.Margin.Top)
                    Me._blockOtherStructureMaterialPanel.Visible = True
                    ' Each number box is enabled only when box 3 or 4 of its group is checked.
                    ' StorePage stores a number only from an enabled box.
                    Me._steelWidthGeneralTextBox.Enabled = (Me._steelWidthGeneralCheckBox3.Checked OrElse Me._steelWidthGeneralCheckBox4.Checked)
                    Me._steelWidthPedestalTextBox.Enabled = (Me._steelWidthPedestalCheckBox3.Checked OrElse Me._steelWidthPedestalCheckBox4.Checked)
                    Me._steelWidthOtherTextBox.Enabled = (Me._steelWidthOtherCheckBox3.Checked OrElse Me._steelWidthOtherCheckBox4.Checked)
                End If
            Case 1
                ' At rank 1 the main block is hidden, and the other-structure block moves into the
                ' main block's position, unless credentials are in use.
                Me._blockMainPanel.Visible = False
                If Me._credentialCheckBox.Checked Then
                    Me._blockOtherStructureMaterialPanel.Visible = False
                Else
                    Me._blockOtherStructureMaterialPanel.Location = Me._blockMainPanel.Location
                    Me._blockOtherStructureMaterialPanel.Visible = True
                End If
            Case Else
                ' Rank 0, or no rank chosen, hides both blocks.
                Me._blockMainPanel.Visible = False
                Me._blockOtherStructureMaterialPanel.Visible = False
        End Select

        ' The three detail boxes follow the parent ventilation box. Their checks are left as they
        ' are, and StorePage drops them when the parent is unchecked.
        Me._underFloorVentilationDetailCheckBox1.Enabled = Me._underFloorVentilationCheckBox.Checked
        Me._underFloorVentilationDetailCheckBox2.Enabled = Me._underFloorVentilationCheckBox.Checked
        Me._underFloorVentilationDetailCheckBox3.Enabled = Me._underFloorVentilationCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Toggling credentials changes both the credential controls' enabled state and the detail
    ''' block visibility.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' On load, the container form is looked up again from the active document's building work-page
    ''' container, and the pre-menu input check is subscribed to it.
    ''' </summary>
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '住棟時の基本設定を行う
        Me._containerForm = Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.住棟).ContainerForm

        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

    ''' <summary>
    ''' Keeps the ventilation detail boxes' enabled state in step with the parent box.
    ''' </summary>
    Private Sub _underFloorVentilationCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _underFloorVentilationCheckBox.CheckedChanged
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Changing the rank changes which blocks are shown and where the other-structure block sits.
    ''' </summary>
    Private Sub _rankCheckGroupManager_CheckedChanged(sender As System.Object, e As ZALLALOR.CheckGroupManager.CheckedChangedEventArgs) Handles _rankCheckGroupManager.CheckedChanged
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' One handler serves all three steel-width groups, because any change to boxes 3 or 4 changes
    ''' whether that group's number box is enabled.
    ''' </summary>
    Private Sub _steelWidthCheckGroupManager_CheckedChanged(sender As System.Object, e As ZALLALOR.CheckGroupManager.CheckedChangedEventArgs) Handles _steelWidthGeneralCheckGroupManager.CheckedChanged, _steelWidthPedestalCheckGroupManager.CheckedChanged, _steelWidthOtherCheckGroupManager.CheckedChanged
        Me.RefreshEnableState()
    End Sub
End Class
End Namespace
