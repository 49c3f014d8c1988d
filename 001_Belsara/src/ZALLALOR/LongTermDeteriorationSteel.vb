' Provides the work page for the steel-structure deterioration settings of a long-term document,
' moving values between its check boxes and text boxes and the document's LongTermDeterioration
' and BuildingDeterioration records. RefreshPage first sets the two format flags, _isNewFormat and
' _isEvaluation. SetData, RefleshVisibleState and RefreshEnableState all read those flags, so they
' must run after it. StorePage writes the controls back, setting Boolean.TrueString for a checked
' item and removing the key for an unchecked one, so a missing key reads as unchecked. It also
' clears with RemoveRange the keys that belong to the format not in use. Before a container menu
' button runs, OnContainerBeforeMenuButtonClick can cancel it when a chosen credential has no
' number.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR

''' <summary>
''' One page shown inside the LongTermDeterioration form's tab control; it finds its own tab by
''' comparing each TabPage.Tag with Me.
''' </summary>
Public Class LongTermDeteriorationSteel
    Inherits LongTermWorkPageFormBase

    '========================================
    '　変数定義
    '========================================
    Dim _isNewFormat As Boolean
    ''' <summary>
    ''' True only in the new format when BuildingDeterioration has its 鉄骨_認定書等_活用 key set; it
    ''' controls whether the evaluation credential controls are loaded, saved and enabled.
    ''' </summary>
    Dim _isEvaluation As Boolean

    ''' <summary>
    ''' WithEvents so that _mainDeteriorationForm_TabPageClicked is attached on assignment; the
    ''' owning form also supplies MainTab and the ContainerForm whose DescriptionContainer takes the
    ''' description panel.
    ''' </summary>
    Private WithEvents _mainDeteriorationForm As LongTermDeterioration = Nothing
    ''' <summary>
    ''' Its CheckedItem is tested by the menu-button check, and its CheckedChanged event drives the
    ''' visibility and enable refresh.
    ''' </summary>
    Private WithEvents _evaluationCredentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _dampproofMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _underFloorVentilationCheckGroupManger As CheckGroupManager = Nothing
    Private WithEvents _underfloorHeightCheckGroupManger As CheckGroupManager = Nothing

    ''' <summary>
    ''' Only builds the controls; the fields the other constructor sets stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order matters: the base constructor stores root and container key, InitializeComponent
    ''' creates the controls, and only then can the settings below touch them.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As LongTermDeterioration)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()

        _mainDeteriorationForm = deteriorationForm
        ' Must be set before the next call, which uses this key to look up the note text for the
        ' page.
        _displayItemKey = WorkPageKeys.長期_構造躯体等劣化

        '作業内容説明初期化
        Me.InitializeLongTermForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, _workAreaPanel)
        'コントロール選択設定
        Me.InitializeControlDesignSettings(Me)
        'コントロール色設定
        Me.InitializeControlColorSettings()
        '番号入力欄（表示項目名欄）を非表示
        Me._displayItemHeaderLabel2.Visible = False
        'タブインデックスの設定
        Me.InitializeTabIndex(Me._workAreaPanel)

        '新コンテナフォーム設定後のイベントの関連付け
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

        '評価書がらみの初期化
        Me._evaluationCredentialCheckGroupManager = New CheckGroupManager
        ' Assigning a WithEvents field attaches any Handles clauses for it, so this manager's
        ' CheckedChanged reaches _credentialCheckBox_CheckedChanged as soon as the field is set.
        Me._evaluationCredentialCheckGroupManager.AddItem(Me._evaluationCredentialMethodCheckBox1)
        Me._evaluationCredentialCheckGroupManager.AddItem(Me._evaluationCredentialMethodCheckBox2)
        Me._evaluationCredentialCheckGroupManager.AddItem(Me._evaluationCredentialMethodCheckBox3)

        ' The second manager groups the two credential method boxes used when 鉄骨_認定書等_活用 is
        ' checked.
        Me._credentialCheckGroupManager = New CheckGroupManager
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox1)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox2)

        'DescriptionGroupのKey
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ3
        'Descriptionのタグをセット
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        ' Each description control is tagged with its DescriptionItemKeys value, and the panel
        ' carries its group key, so that LoadDescription and SaveDescription can pair controls
        ' with document items.
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.立面図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.断面図
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox6.Tag = DescriptionItemKeys.伏図等
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2


        ' The remaining three managers group the new-format damp-proofing, underfloor ventilation
        ' detail and underfloor height options.
        Me._dampproofMethodCheckGroupManager = New CheckGroupManager
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox1)
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox2)
        Me._dampproofMethodCheckGroupManager.AddItem(Me._dampproofMethodCheckBox3)

        Me._underFloorVentilationCheckGroupManger = New CheckGroupManager
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationCheckGroupManger.AddItem(Me._underFloorVentilationDetailCheckBox3)

        Me._underfloorHeightCheckGroupManger = New CheckGroupManager
        Me._underfloorHeightCheckGroupManger.AddItem(Me._underfloorHeightCheckBox1)
        Me._underfloorHeightCheckGroupManger.AddItem(Me._underfloorHeightCheckBox2)
    End Sub

    ''' <summary>
    ''' Exposes the scrolling work area so the owning form can reach this page's controls.
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return Me._workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Cancels the menu action when a credential method is chosen but its number box is empty.
    ''' Example: new format, evaluation box 2 checked, number "" → the evaluation number box gets
    ''' focus and cancel becomes True. When both groups are incomplete, only the evaluation group is
    ''' reported.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        Dim focusedControl As Control = Nothing

        ' The outer And evaluates both sides; the evaluation number only counts in the new format,
        ' since in the old format those controls are hidden.
        If (_isNewFormat AndAlso _evaluationCredentialCheckGroupManager.CheckedItem IsNot Nothing) And _evaluationCredentialNumberTextBox.Text.Length = 0 Then
            focusedControl = _evaluationCredentialNumberTextBox
        ElseIf Me._credentialCheckBox.Checked And Me._credentialCheckGroupManager.CheckedItem IsNot Nothing And Me._credentialNumberTextBox.Text.Length = 0 Then
            focusedControl = Me._credentialNumberTextBox
        End If
        If focusedControl IsNot Nothing Then
            ' If another tab is showing, selects the tab whose Tag is this page first, so the box
            ' about to get focus sits on the visible tab.
            If Me._mainDeteriorationForm.MainTab.SelectedTab.Tag IsNot Me Then
                For Each tabPage As TabPage In Me._mainDeteriorationForm.MainTab.TabPages
                    If tabPage.Tag Is Me Then
                        Me._mainDeteriorationForm.MainTab.SelectedTab = tabPage
                        Exit For
                    End If
                Next
            End If
            ' Setting cancel before the message box makes the caller skip its action however the
            ' dialog is closed.
            cancel = True
            focusedControl.Focus()
            MessageBox.Show("番号を入力してください。", Application.ProductName, _
                             MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    '番号入力中以外は作業領域にフォーカスを移す
    Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
        ' Leaves focus alone while either number box is being edited, so moving the mouse does not
        ' cut off typing.
        If Not Me._evaluationCredentialNumberTextBox.Focused AndAlso Not Me._credentialNumberTextBox.Focused Then
            _workAreaPanel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The owning form raises this for whichever page's tab was clicked; only this page, and only
    ''' in the new format, moves its description panel into the shared container.
    ''' </summary>
    Private Sub _mainDeteriorationForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
        If selectedDetailForm Is Me Then
            If _isNewFormat Then
                Me.ConnectDescription(Me._descriptionPanel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the long-term container form through the active document's work page containers and
    ''' attaches the menu-button check to it.
    ''' </summary>
    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

    ''' <summary>
    ''' One handler for the credential box and both managers, because any of these changes alters
    ''' which blocks are shown and which inputs are enabled.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged, _credentialCheckGroupManager.CheckedChanged, _evaluationCredentialCheckGroupManager.CheckedChanged
        RefleshVisibleState()
        RefreshEnableState()
    End Sub

    Private Sub _underFloorVentilationCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underFloorVentilationCheckBox.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' The 該当なし box hides or shows the pipe panel, so layout must be redone as well as enable
    ''' state.
    ''' </summary>
    Private Sub _notInspectionCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notInspectionCheckBox.CheckedChanged
        RefleshVisibleState()
        RefreshEnableState()
    End Sub

    Private Sub _underfloorHeightCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underfloorHeightCheckBox.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Keeps the old-format rust-prevention box and the three underfloor measure boxes apart:
    ''' checking one side clears the other. Only a box that becomes checked acts, so the clears it
    ''' causes fire this handler again with an unchecked sender and stop there.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underfloorMeasuresCheckBox1.CheckedChanged, _underfloorMeasuresCheckBox2.CheckedChanged, _underfloorMeasuresCheckBox3.CheckStateChanged, _rustPreventionCheckBox.Click
        ' All four senders wired to this handler are CheckBox controls, so the cast holds.
        Dim _checkBox As CheckBox = DirectCast(sender, CheckBox)

        If _checkBox.Checked Then
            If _checkBox Is Me._rustPreventionCheckBox Then '防錆のチェック
                Me._underfloorMeasuresCheckBox1.Checked = False
                Me._underfloorMeasuresCheckBox2.Checked = False
                Me._underfloorMeasuresCheckBox3.Checked = False
            ElseIf _checkBox Is Me._underfloorMeasuresCheckBox1 OrElse _
                    _checkBox Is Me._underfloorMeasuresCheckBox2 OrElse _
                    _checkBox Is Me._underfloorMeasuresCheckBox3 Then '床下
                Me._rustPreventionCheckBox.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits the labels into display-item header labels and section header labels, the two groups
    ''' that InitializeLongTermColorSettings takes.
    ''' </summary>
    Private Sub InitializeControlColorSettings()
        Dim headerLabelControls As Control() = {
          Me._displayItemHeaderLabel1, _
          Me._displayItemHeaderLabel2 _
        }
        Dim headerControls As Control() = { _
          Me._headerLabel1, _
          Me._headerLabel2, _
          Me._headerLabel3, _
          Me._headerLabel4, _
          Me._headerLabel5, _
          Me._headerLabel6, _
          Me._headerLabel7, _
          Me._headerLabel8 _
        }
        Me.InitializeLongTermColorSettings(headerLabelControls, headerControls)
    End Sub

    ''' <summary>
    ''' Loads the document into the controls. Everything is reset first, so any control not assigned
    ''' below is left at its reset value. Setting Checked here raises the same change handlers a
    ''' user click would.
    ''' </summary>
    Private Sub SetData()
        Dim detoriation As DocumentLongTermDeterioration
        Dim detorialtion2 As DocumentBuildingDeterioration

        Me.ResetControlValues(Me)

        ' The evaluation credentials live in BuildingDeterioration and are read only when both
        ' flags are on; otherwise the boxes are forced empty.
        If _isNewFormat AndAlso Me._isEvaluation Then
            detorialtion2 = Me._document.BuildingDeterioration
            Me._evaluationCredentialMethodCheckBox1.Checked = detorialtion2.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定)
            Me._evaluationCredentialMethodCheckBox2.Checked = detorialtion2.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証)
            Me._evaluationCredentialMethodCheckBox3.Checked = detorialtion2.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認)
            Me._evaluationCredentialNumberTextBox.Text = detorialtion2.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
            detorialtion2 = Nothing
        Else
            Me._evaluationCredentialMethodCheckBox1.Checked = False
            Me._evaluationCredentialMethodCheckBox2.Checked = False
            Me._evaluationCredentialMethodCheckBox3.Checked = False
            Me._evaluationCredentialNumberTextBox.Text = ""
        End If

        'データの設定
        '認定書等の活用
        detoriation = Me._document.LongTermDeterioration
        ' The method boxes and number are read only when the 活用 key is set, matching StorePage,
        ' which removes them when the credential box is unchecked.
        If detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用) Then
            Me._credentialCheckBox.Checked = True
            Me._credentialMethodCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書)
            Me._credentialMethodCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明)
            Me._credentialNumberTextBox.Text = detoriation.GetValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
        Else
            Me._credentialCheckBox.Checked = False
            Me._credentialMethodCheckBox1.Checked = False
            Me._credentialMethodCheckBox2.Checked = False
            Me._credentialNumberTextBox.Text = ""
        End If

        ' The old format uses the underfloor, rust-prevention and other keys; the new format uses
        ' the structure, damp-proof, ventilation, attic and inspection keys.
        If Not _isNewFormat Then

            '全体構造
            '床下措置の「床下空間ごとに点検口設置」「床下空間有効高さ330mm以上」「小屋浦空間ごとに点検口設置」
            Me._underfloorMeasuresCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置)
            Me._underfloorMeasuresCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間有効高さ330mm以上)
            Me._underfloorMeasuresCheckBox3.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_小屋浦空間ごとに点検口設置)

            '防錆措置の「防錆の追加措置」 
            Me._rustPreventionCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_防錆措置_防錆の追加措置)

            'その他の「劣化等級の設計説明書」
            Me._otherCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書)


        Else

            '構造躯体（一般部、柱脚部、その他）
            Me._steelWidthGeneralCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
            Me._steelWidthPedestalCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
            Me._steelWidthOtherCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)

            '床下防湿措置（防湿方法コンクリート/防湿フィルム/その他）
            Me._dampproofMethodCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
            Me._dampproofMethodCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
            Me._dampproofMethodCheckBox3.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)

            '床下換気措置（換気措置）
            Me._underFloorVentilationCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置)

            ' Detail keys are read only under a set ventilation key; otherwise the details are
            ' cleared even if stale keys remain.
            If Me._underFloorVentilationCheckBox.Checked Then
                '床下換気措置（換気口/ねこ土台/その他）
                Me._underFloorVentilationDetailCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                Me._underFloorVentilationDetailCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                Me._underFloorVentilationDetailCheckBox3.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
            Else
                'チェックリセット
                Me._underFloorVentilationDetailCheckBox1.Checked = False
                Me._underFloorVentilationDetailCheckBox2.Checked = False
                Me._underFloorVentilationDetailCheckBox3.Checked = False
            End If

            '床下換気措置（基礎断熱工法）
            Me._basicInsulationCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)

            '小屋裏換気（小屋裏有り/無し）
            Me._atticSpaceVentilationCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
            Me._atticSpaceVentilationCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)

            '点検措置（該当なし / 床下空間ごとに点検口を設置 / 小屋裏空間ごとに点検口を設置 / 床下空間の有効高さ330mm以上）
            If detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_該当なし) Then
                Me._notInspectionCheckBox.Checked = True
                Me._underfloorAreaCheckBox.Checked = False
                Me._behindHutAreaCheckBox.Checked = False
                Me._underfloorHeightCheckBox.Checked = False
                Me._underfloorHeightCheckBox1.Checked = False
                Me._underfloorHeightCheckBox2.Checked = False
            Else
                Me._notInspectionCheckBox.Checked = False
                Me._underfloorAreaCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間ごとに点検口を設置)
                Me._behindHutAreaCheckBox.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_小屋裏空間ごとに点検口を設置)

                ' The two sub-options for parts below the stated height are read only when the
                ' height option itself is set.
                If detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間の有効高さ330mm以上) Then
                    Me._underfloorHeightCheckBox.Checked = True
                    Me._underfloorHeightCheckBox1.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の無)
                    Me._underfloorHeightCheckBox2.Checked = detoriation.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)
                Else
                    Me._underfloorHeightCheckBox.Checked = False
                    Me._underfloorHeightCheckBox1.Checked = False
                    Me._underfloorHeightCheckBox2.Checked = False
                End If
            End If

        End If

        ' Only the local reference is cleared; the document's record is unaffected.
        detoriation = Nothing

        'データの設定（記載図書）
        If Me._isNewFormat Then
            ' The description items exist only in the new format, so they are loaded from
            ' LongTermDeterioration only then.
            Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
        End If

    End Sub

    ''' <summary>
    ''' Moves the description panel into the container form's DescriptionContainer unless it is
    ''' already there, then sizes and places that container at the bottom of the split container's
    ''' first panel.
    ''' </summary>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        If Not container.Parent Is Me._mainDeteriorationForm.ContainerForm.DescriptionContainer Then
            If Me._isNewFormat Then
                container.Parent = Me._mainDeteriorationForm.ContainerForm.DescriptionContainer
                ' Height must be set before Location, because the new top is computed from it.
                ' Example: Panel1 client height 600 and panel height 150 give a top of 450.
                Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
                Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = New Point(Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, _
                    Me._mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)
                ' Docking is applied after the reparenting so the panel fills its new parent.
                container.Dock = DockStyle.Fill
                container.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' On closing in the new format, the description panel is detached and its items are written
    ''' into LongTermDeterioration.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        If Me._isNewFormat Then
            Me.ReleaseDescription(Me._descriptionPanel)
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
        End If
    End Sub

    ''' <summary>
    ''' Writes the controls into the document. Each option is either set to Boolean.TrueString or
    ''' removed, so only checked options leave keys behind.
    ''' </summary>
    Public Overrides Sub StorePage()
        Dim deterioration As DocumentLongTermDeterioration
        Dim deterioration2 As DocumentBuildingDeterioration
        MyBase.StorePage()
        ' The evaluation credential keys in BuildingDeterioration are touched only when both flags
        ' are on; otherwise what is stored there stays unchanged.
        If Me._isNewFormat AndAlso Me._isEvaluation Then
            'データの保存（評価書の認定書等）
            deterioration2 = Me._document.BuildingDeterioration
            If Me._evaluationCredentialMethodCheckBox1.Checked Then
                deterioration2.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定, Boolean.TrueString)
            Else
                deterioration2.RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定)
            End If
            If Me._evaluationCredentialMethodCheckBox2.Checked Then
                deterioration2.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証, Boolean.TrueString)
            Else
                deterioration2.RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証)
            End If
            If Me._evaluationCredentialMethodCheckBox3.Checked Then
                deterioration2.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認, Boolean.TrueString)
            Else
                deterioration2.RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認)
            End If
            ' An empty number is stored as a missing key rather than an empty value.
            If Me._evaluationCredentialNumberTextBox.Text.Length > 0 Then
                deterioration2.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号, Me._evaluationCredentialNumberTextBox.Text)
            Else
                deterioration2.RemoveValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
            End If
            deterioration2 = Nothing
        End If

        'データの保存
        deterioration = Me._document.LongTermDeterioration

        '認定書等の活用
        If Me._credentialCheckBox.Checked Then
            deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用, Boolean.TrueString)
            If Me._credentialMethodCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書)
            End If
            If Me._credentialMethodCheckBox2.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明)
            End If
            If Me._credentialNumberTextBox.Text.Length > 0 Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号, Me._credentialNumberTextBox.Text)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
            End If

        Else
            ' When credentials are not used, the whole range from the 活用 key to the number key is
            ' cleared in place of the single removals in the branch above.
            deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用, DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
        End If


        ' Old format: saves the old items, then clears the range of new-format keys so that values
        ' from a new-format session do not linger.
        If Not Me._isNewFormat Then

            '「全体構造」

            '床下措置（区分けされた床下空間ごとに点検口設置 / 床下空間有効高さ330mm以上 / 小屋裏空間ごとに点検口設置）保存処理
            If Me._underfloorMeasuresCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置)
            End If
            If Me._underfloorMeasuresCheckBox2.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間有効高さ330mm以上, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間有効高さ330mm以上)
            End If
            If Me._underfloorMeasuresCheckBox3.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_小屋浦空間ごとに点検口設置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_小屋浦空間ごとに点検口設置)
            End If

            '防錆措置（防錆の追加措置）保存処理
            If Me._rustPreventionCheckBox.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_防錆措置_防錆の追加措置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_防錆措置_防錆の追加措置)
            End If

            'その他（劣化等級の設計説明書）保存処理
            If Me._otherCheckBox.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書)
            End If

            '「新規項目」過去データ抹消
            deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置, DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)

        Else
            '「旧項目」抹消
            deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置, DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書)

            '構造躯体（一般部、柱脚部、その他）の「鋼材の厚さに応じた防錆措置」保存処理
            If Me._steelWidthGeneralCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
            End If
            If Me._steelWidthPedestalCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
            End If
            If Me._steelWidthOtherCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)
            End If

            '防湿方法の保存処理
            If Me._dampproofMethodCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
            End If
            If Me._dampproofMethodCheckBox2.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
            End If
            If Me._dampproofMethodCheckBox3.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)
            End If

            '床下換気措置（換気措置）保存処理
            If Me._underFloorVentilationCheckBox.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置, Boolean.TrueString)

                '（換気口/ねこ土台/その他）の保存処理
                If Me._underFloorVentilationDetailCheckBox1.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口, Boolean.TrueString)
                Else
                    deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口)
                End If
                If Me._underFloorVentilationDetailCheckBox2.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台, Boolean.TrueString)
                Else
                    deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台)
                End If
                If Me._underFloorVentilationDetailCheckBox3.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他, Boolean.TrueString)
                Else
                    deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
                End If
            Else
                deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置, DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
            End If


            '床下換気措置（基礎断熱工法）保存処理
            If Me._basicInsulationCheckBox.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)
            End If

            '小屋裏換気（小屋裏有り and 小屋裏無し）保存処理
            If Me._atticSpaceVentilationCheckBox1.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
            End If
            If Me._atticSpaceVentilationCheckBox2.Checked Then
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し, Boolean.TrueString)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)
            End If

            '点検措置（該当なし / 床下空間ごとに点検口を設置 / 小屋裏空間ごとに点検口を設置 / 床下空間の有効高さ330mm以上）保存処理
            If Me._notInspectionCheckBox.Checked Then
                ' With 該当なし checked, the other inspection keys are cleared as one range instead of
                ' being saved, which matches how SetData ignores them.
                deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_該当なし, Boolean.TrueString)
                deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間ごとに点検口を設置, DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)
            Else
                deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_該当なし)
                If Me._underfloorAreaCheckBox.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間ごとに点検口を設置, Boolean.TrueString)
                Else
                    deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間ごとに点検口を設置)
                End If
                If Me._behindHutAreaCheckBox.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_小屋裏空間ごとに点検口を設置, Boolean.TrueString)
                Else
                    deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_小屋裏空間ごとに点検口を設置)
                End If

                If Me._underfloorHeightCheckBox.Checked Then
                    deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間の有効高さ330mm以上, Boolean.TrueString)
                    If Me._underfloorHeightCheckBox1.Checked Then
                        deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の無, Boolean.TrueString)
                    Else
                        deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の無)
                    End If
                    If Me._underfloorHeightCheckBox2.Checked Then
                        deterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有, Boolean.TrueString)
                    Else
                        deterioration.RemoveValue(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)
                    End If
                Else
                    deterioration.RemoveRange(DocumentLongTermDeteriorationKeys.鉄骨_点検措置_床下空間の有効高さ330mm以上, DocumentLongTermDeteriorationKeys.鉄骨_点検措置_上記寸法に満たない部分の有)
                End If
            End If
        End If
        ' Only drops the local reference; the values already written stay in the document.
        deterioration = Nothing

        'データの保存（記載図書保存処理）
        If Me._isNewFormat Then
            ' The description is saved here as well as in WorkPageClosing, so a store without
            ' closing also keeps it.
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermDeterioration)
        End If
    End Sub

    ''' <summary>
    ''' After the base reset, scrolls the work area back to the top and redoes enable state.
    ''' Visibility is not redone here; RefreshPage does that.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        'スクロールを戻す
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        RefreshEnableState()
    End Sub

    'ページを更新します。
    Public Overrides Sub RefreshPage()
        ' The base refresh runs first, and the format flags are set before SetData, which reads
        ' them.
        MyBase.RefreshPage()

        ' The new format is chosen by comparing the document's application timing with
        ' TimingOfApplicationKeys.平成23年7月1日以降; any timing at or after that key counts as new.
        Me._isNewFormat = (Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.平成23年7月1日以降)
        If Me._isNewFormat Then
            ' The evaluation flag is read from BuildingDeterioration rather than
            ' LongTermDeterioration, and is always False in the old format.
            Me._isEvaluation = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用)
        Else
            Me._isEvaluation = False
        End If

        ' SetData must come before the refreshes below, which depend on the loaded check states.
        Me.SetData()

        'スクロールを戻す
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum


        ' Layout is recomputed before enable state because it reads the credential and 該当なし boxes
        ' that SetData just set.
        RefleshVisibleState()
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Shows the controls for the current format and stacks the blocks under the credential number
    ''' box. Layout is suspended while positions change and resumed once at the end.
    ''' </summary>
    Private Sub RefleshVisibleState()
        Dim controlTop As Integer

        Me._workAreaPanel.SuspendLayout()

        Me._evaluationCredentialMethodCheckBox1.Visible = Me._isNewFormat
        Me._evaluationCredentialMethodCheckBox2.Visible = Me._isNewFormat
        Me._evaluationCredentialMethodCheckBox3.Visible = Me._isNewFormat
        Me._evaluationCredentialNumberLabel.Visible = Me._isNewFormat
        Me._evaluationCredentialNumberTextBox.Visible = Me._isNewFormat

        ' Makes room for the evaluation rows in the new format. Example: evaluation box 1 at top
        ' 20 puts both credential method boxes at 68; in the old format they take 20, over the
        ' hidden evaluation controls.
        Dim moveMargin As Integer = CInt(IIf(Me._isNewFormat, 48, 0))
        Me._credentialMethodCheckBox1.Top = Me._evaluationCredentialMethodCheckBox1.Top + moveMargin
        ' Both method boxes get the same Top, so they share one row.
        Me._credentialMethodCheckBox2.Top = Me._evaluationCredentialMethodCheckBox1.Top + moveMargin
        Me._credentialNumberLabel.Top = Me._evaluationCredentialNumberLabel.Top + moveMargin
        Me._credentialNumberTextBox.Top = Me._evaluationCredentialNumberTextBox.Top + moveMargin

        Me._displayItemHeaderLabel2.Visible = Not Me._isNewFormat

        ' Every block below is placed from the bottom of the credential number box, so it must
        ' follow the repositioning above.
        controlTop = Me._credentialNumberTextBox.Bottom

        '構造躯体ブロックの表示設定
        If Not Me._isNewFormat Then
            Me._blockMainPanel.Visible = True
            Me._blockMainPanel.Top = controlTop + Me._blockMainPanel.Margin.Top
            Me._blockMainNewPanel.Visible = False
        Else
            '認定書等を活用しない場合のみ表示
            Me._blockMainNewPanel.Visible = Not Me._credentialCheckBox.Checked
            Me._blockMainNewPanel.Top = controlTop + Me._blockMainNewPanel.Margin.Top
            Me._blockMainPanel.Visible = False

            If Me._blockMainNewPanel.Visible Then
                ' With 該当なし checked the pipe panel is hidden and the block ends just under that
                ' box. Otherwise the block grows to hold it: with the box's bottom at 200, margins
                ' of 3 and a panel height of 150, the height is 200 + 3 + 150 + 3 = 356.
                If Me._notInspectionCheckBox.Checked Then
                    Me._blockPipePanel.Visible = False
                    '全体構造表示設定
                    Me._blockMainNewPanel.Height = Me._notInspectionCheckBox.Bottom + Me._blockPipePanel.Margin.Bottom
                Else
                    Me._blockPipePanel.Visible = True
                    Me._blockPipePanel.Top = Me._notInspectionCheckBox.Bottom + Me._blockPipePanel.Margin.Top

                    '全体構造表示設定
                    Me._blockMainNewPanel.Height = Me._notInspectionCheckBox.Bottom + Me._blockPipePanel.Margin.Top + Me._blockPipePanel.Height + Me._blockPipePanel.Margin.Bottom
                End If
            End If
        End If

        Me._workAreaPanel.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Enables the inputs that depend on a parent choice; their values are kept as they are.
    ''' </summary>
    Private Sub RefreshEnableState()
        Dim enableState As Boolean

        If Me._isNewFormat Then
            '評価書
            Me._evaluationCredentialMethodCheckBox1.Enabled = Me._isEvaluation
            Me._evaluationCredentialMethodCheckBox2.Enabled = Me._isEvaluation
            Me._evaluationCredentialMethodCheckBox3.Enabled = Me._isEvaluation
            Me._evaluationCredentialNumberLabel.Enabled = Me._isEvaluation
            Me._evaluationCredentialNumberTextBox.Enabled = Me._isEvaluation
        End If

        '認定書版
        enableState = Me._credentialCheckBox.Checked
        ' The credential methods and number follow the credential box in both formats.
        Me._credentialMethodCheckBox1.Enabled = enableState
        Me._credentialMethodCheckBox2.Enabled = enableState
        Me._credentialNumberLabel.Enabled = enableState
        Me._credentialNumberTextBox.Enabled = enableState

        ' The ventilation details and the height sub-options exist only in the new layout, so they
        ' are adjusted only in that format.
        If Me._isNewFormat Then
            '床下換気措置
            enableState = Me._underFloorVentilationCheckBox.Checked
            Me._underFloorVentilationDetailCheckBox1.Enabled = enableState
            Me._underFloorVentilationDetailCheckBox2.Enabled = enableState
            Me._underFloorVentilationDetailCheckBox3.Enabled = enableState

            '床下空間の有効高さ
            enableState = Me._underfloorHeightCheckBox.Checked
            Me._underfloorHeightLabel1.Enabled = enableState
            Me._underfloorHeightLabel2.Enabled = enableState
            Me._underfloorHeightCheckBox1.Enabled = enableState
            Me._underfloorHeightCheckBox2.Enabled = enableState
            Me._underfloorHeightLabel3.Enabled = enableState
        End If

    End Sub

End Class
End Namespace
