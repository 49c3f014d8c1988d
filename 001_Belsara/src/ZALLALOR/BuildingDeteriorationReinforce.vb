' Edits the reinforced-concrete part of the building deterioration document as one tab page of the
' BuildingDeterioration form. RefreshPage loads document values into the check boxes through
' SetData, and StorePage writes them back as strings or removes their keys. RefreshEnableState
' recomputes which panels are shown and which boxes are enabled whenever the credential, grade or
' air-content selections change. The grade is held as an integer Tag on the rank check boxes and
' decides which water-cement ratio and main-structure items are loaded and saved. Before a
' container menu action runs, the page checks that a credential number is present and can cancel
' the action. The description panel moves into the container's shared description area when this
' tab is clicked, and it is saved when the page closes.
Imports Belsara
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.DataFormatObject
Imports Belsara.DocumentObjects
Imports Belsara.DialogObjects


Namespace ZALLALOR
Public Class BuildingDeteriorationReinforce
    Inherits BuildingWorkPageFormBase

#Region "フィールド"
    ''' <summary>
    ''' Parent form that hosts this page's tab; validation uses it to find and select the right tab,
    ''' ConnectDescription uses it to reach the shared description area, and its TabPageClicked
    ''' event triggers that connection.
    ''' </summary>
    Private WithEvents _mainDeteriorationForm As BuildingDeterioration = Nothing
    ''' <summary>
    ''' Groups the three rank check boxes; the Tag of its CheckedItem is read as the integer grade
    ''' by StorePage and RefreshEnableState.
    ''' </summary>
    Private WithEvents _rankCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _waterCementRatioCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Groups the three credential-method check boxes; its CheckedItem decides whether the
    ''' credential number is required, and whether method 3 is the one chosen, which
    ''' RefreshEnableState uses to pick the panels shown.
    ''' </summary>
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Created lazily on the first button click and disposed and set to Nothing on FormClose, so a
    ''' later click builds a fresh dialog.
    ''' </summary>
    Private WithEvents _coveringWindow As CoveringDepthDialog = Nothing
#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The base constructor receives root and container key, then the designer controls are built
    ''' before any of them are tagged, grouped or laid out below.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As BuildingDeterioration)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Kept so validation can switch tabs and ConnectDescription can reach the shared
        ' description container.
        _mainDeteriorationForm = deteriorationForm

        _activeBuildingDocument = _root.ActiveDocument.BuildingDeterioration

        ' The display item key selects the note text that InitializeBuildingForm receives for this
        ' page.
        _displayItemKey = WorkPageKeys.住棟_劣化の軽減
        Me.InitializeBuildingForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, Me._workAreaPanel)

        'デザイン設定を反映
        Me.InitializeControlDesignSettings(Me)

        'TabIndexを変更する
        Me.InitializeTabIndex(Me._workAreaPanel)

        ' Lets a container menu click be cancelled by OnContainerBeforeMenuButtonClick when the
        ' credential number is missing.
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick


        'DescriptionGrouoに対してキーを設定する
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1

        'DescriptionItemに対してキーを設定する
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕様書
        _descriptionCheckBox2.Tag = DescriptionItemKeys.構造図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        'CheckGroupManagerの初期化
        _credentialCheckGroupManager = New CheckGroupManager
        ' Only the three method boxes join this group; the outer _credentialCheckBox stays
        ' separate and enables or disables them in RefreshEnableState.
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox3)


        ' SetData maps grade 3, 2 and 1 onto boxes 1, 2 and 3, and StorePage reads the grade back
        ' from the Tag of whichever box is checked.
        _rankCheckGroupManager = New CheckGroupManager
        _rankCheckGroupManager.AddItem(_rankCheckBox1)
        _rankCheckGroupManager.AddItem(_rankCheckBox2)
        _rankCheckGroupManager.AddItem(_rankCheckBox3)

        ' With no rank checked the grade is 0, so both block panels start hidden and all three
        ' water-cement boxes start disabled and unchecked.
        RefreshEnableState()


    End Sub
#End Region
#Region "プロパティ"

    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Because the field is declared WithEvents, assigning through this setter also moves the
    ''' FormClose handler to the new dialog.
    ''' </summary>
    Public Property CoveringWindow() As CoveringDepthDialog
        Get
            Return _coveringWindow
        End Get
        Set(ByVal value As CoveringDepthDialog)
            _coveringWindow = value
        End Set
    End Property

#End Region

#Region "データの設定と更新"
    ''' <summary>
    ''' The only rule checked is that, when credentials are used and a method is chosen, the
    ''' credential number is not empty. On failure it sets cancel, brings this page's tab forward,
    ''' focuses the text box and shows a warning.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        'エラーフォーカスのコントロールを初期化する
        Dim errorFocusControl As Control = Nothing

        '認定書等を活用し認定方法が選択されている場合、認定番号の入力を確認する
        If Me._credentialCheckBox.Checked = True And Me._credentialCheckGroupManager.CheckedItem IsNot Nothing And Me._credentialNumberTextBox.Text.Length = 0 Then
            ' Example: credentials on, method 2 chosen and the number blank makes this text box
            ' the focus target; with no method chosen, a blank number passes.
            errorFocusControl = Me._credentialNumberTextBox
        End If

        'エラーがある場合、コントロールにフォーカスを設定してメッセージを表示する
        If errorFocusControl IsNot Nothing Then

            'このページがアクティブで無い時、メインタブのアクティブページを、このページに設定する
            If _mainDeteriorationForm.MainTab.SelectedTab.Tag IsNot Me Then
                ' Tab pages carry their page form in Tag, so the loop finds the tab whose Tag is
                ' this instance and selects it.
                For Each tabPage As TabPage In _mainDeteriorationForm.MainTab.TabPages
                    If tabPage.Tag Is Me Then
                        _mainDeteriorationForm.MainTab.SelectedTab = tabPage
                        Exit For
                    End If
                Next
            End If

            ' The caller learns through the ByRef parameter that the menu action must not proceed.
            cancel = True
            ' Focus is set after the tab switch, so the text box is on the visible page when it
            ' receives focus.
            errorFocusControl.Focus()
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' すべてのコントロールの値をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()

        'すべてのコントロールの値をクリア
        Me.ResetControlValues(Me)

        ' Flags are read with GetBoolValue, the grade with GetIntValue and free text with
        ' GetValue.
        With Me._document.BuildingDeterioration

            '認定書等  
            If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用) = True Then
                Me._credentialCheckBox.Checked = True

                ' The three method flags and the number are read only when the use flag is set;
                ' otherwise the else branch clears them all.
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証) = True Then
                    Me._credentialMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定) = True Then
                    Me._credentialMethodCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認) = True Then
                    Me._credentialMethodCheckBox3.Checked = True
                End If

                Me._credentialNumberTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)

            Else
                Me._credentialCheckBox.Checked = False
                Me._credentialMethodCheckBox1.Checked = False
                Me._credentialMethodCheckBox2.Checked = False
                Me._credentialMethodCheckBox3.Checked = False
                Me._credentialNumberTextBox.Text = ""
            End If

            '等級        
            Dim rank As Integer = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)

            'CheckGroupManagerの「タグ」による一致によって、コントロールのチェックを行う
            Dim searchCheckBox As CheckBox = Me._rankCheckGroupManager.FindTag(rank, True)
            ' FindTag finds the rank box whose Tag equals the stored grade and checks it.
            If searchCheckBox IsNot Nothing Then searchCheckBox.Checked = True

            '初期化
            Select Case rank
                ' Grade 3, 2 and 1 check boxes 1, 2 and 3; any other value clears all three.
                Case = 3
                    Me._rankCheckBox1.Checked = True
                Case = 2
                    Me._rankCheckBox2.Checked = True
                Case = 1
                    Me._rankCheckBox3.Checked = True
                Case Else
                    Me._rankCheckBox1.Checked = False
                    Me._rankCheckBox2.Checked = False
                    Me._rankCheckBox3.Checked = False
            End Select

            'コンクリートの品質
            'コンクリート種類
            Me._concreteCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
            Me._concreteCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_軽量コンクリート)

            'セメント種類
            Me._cementCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
            Me._cementCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
            Me._cementCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
            Me._cementCheckBox4.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
            Me._cementCheckBox5.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)

            '水セメント比
            Select Case rank
                ' Only the ratio keys for the stored grade are loaded. Grade 3 fills boxes 1 and 2
                ' from the grade-3 keys, and grade 2 fills boxes 2 and 3 from the grade-2 keys, so
                ' box 2 serves both grades under different keys.
                Case = 3
                    Me._waterCementRatioCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下)
                    Me._waterCementRatioCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下)
                Case = 2
                    Me._waterCementRatioCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下)
                    Me._waterCementRatioCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下)
                ' Grade 1, or any other value, leaves all ratio boxes cleared, matching StorePage,
                ' which saves no ratio keys below grade 2.
                Case Else
                    Me._waterCementRatioCheckBox1.Checked = False
                    Me._waterCementRatioCheckBox2.Checked = False
                    Me._waterCementRatioCheckBox3.Checked = False
            End Select

            '最小かぶり厚さ
            Me._minCoveringWidthCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)

            '部材の設計配筋
            Me._designCoveringWidthCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)

            'コンクリートの品質
            'スランプ
            Me._slumpCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
            Me._slumpCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
            Me._slumpCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
            '単位水量
            Me._waterUnitCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
            Me._waterUnitCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
            '空気量
            Me._airCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
            Me._airCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
            ' The detail text is loaded only when 'other' air content is checked; StorePage
            ' removes the detail whenever that box is clear.
            If Me._airCheckBox2.Checked = True Then
                Me._airOtherComboBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細)
            End If

            '施工計画
            'コンクリートの充填方法
            Me._concreteFillupMethodCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
            Me._concreteFillupMethodCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)

            'その他の構造部材
            Me._otherStructureMaterialCheckBox.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材)

        End With

        '記録図書
        Me.LoadDescription(_descriptionPanel, _document.BuildingDeterioration)

    End Sub

    ''' <summary>
    ''' 画面を初期状態にする（フォームで保持している値を含む）
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ResetPage()
        ' The base reset runs first; the scroll then returns to the top and enabled states are
        ' recomputed from the reset controls.
        MyBase.ResetPage()

        '画面のスクロールを初期位置に移動する
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' 画面を再表示する
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        ' Order matters: SetData fills the controls from the document, then RefreshEnableState
        ' derives visibility from them; the reverse order would use the previous selections.
        MyBase.RefreshPage()

        ' すべてのコントロールデータを設定する
        SetData()

        '画面のスクロールを初期位置に移動する
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum

        ' This also unchecks every water-cement box that the loaded grade disables; for grade 3,
        ' for example, box 3 is cleared here even though SetData does not touch it.
        RefreshEnableState()
    End Sub

#End Region

#Region "記録図書"

    ''' <summary>
    ''' Moves the description container into the main form's shared description area and pins it to
    ''' the bottom of the split container's first panel. The early exit keeps repeated tab clicks
    ''' from laying it out again.
    ''' </summary>
    Protected Overrides Sub ConnectDescription(ByVal container As Control)

        '既にコントロールが接続されている場合は接続しない
        If container.Parent Is _mainDeteriorationForm.ContainerForm.DescriptionContainer Then
            Exit Sub
        End If

        container.Parent = _mainDeteriorationForm.ContainerForm.DescriptionContainer
        _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
        ' Example: a panel client height of 600 and a container height of 150 put the top at y =
        ' 450, so the area sits flush with the bottom.
        _mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = New Point(_mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, _mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - _mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)

        'パネルからコントロールを外した場合に必要な設定を行う
        container.Dock = DockStyle.Fill
        container.Visible = True
    End Sub

    ''' <summary>
    ''' The base closing runs first, then the description panel is released from the shared area and
    ''' its contents are saved into the document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        Me.ReleaseDescription(_descriptionPanel)

        Me.SaveDescription(_descriptionPanel, _document.BuildingDeterioration)
    End Sub
#End Region

#Region "データの保存"

    ''' <summary>
    ''' A checked box stores the string True and a clear box removes its key, so an absent key reads
    ''' back as unchecked on the next SetData.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        With _document.BuildingDeterioration

            '認定書等  
            If _credentialCheckBox.Checked = True Then
                .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用, True.ToString)
                If Me._credentialMethodCheckBox1.Checked = True Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証, True.ToString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証)
                End If

                If Me._credentialMethodCheckBox2.Checked = True Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定, True.ToString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定)
                End If

                If Me._credentialMethodCheckBox3.Checked = True Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認, True.ToString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認)
                End If

                If Me._credentialNumberTextBox.Text.Length > 0 Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号, Me._credentialNumberTextBox.Text)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
                End If
            Else
                ' When credentials are not used, the credential keys from the use flag through the
                ' number are removed in one RemoveRange call.
                .RemoveRange(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用, DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
            End If

            '等級
            Dim rank As Integer = 0
            ' The grade is the Tag of the checked rank box. With none checked, rank stays 0 and
            ' the key is removed, which later sends the main-structure save to the RemoveRange
            ' branch.
            If Me._rankCheckGroupManager.CheckedItem IsNot Nothing Then
                rank = CInt(Me._rankCheckGroupManager.CheckedItem.Tag)
                .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_等級, rank.ToString)
            Else
                .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)
            End If

            ' 認定書を活用し、認定方法が「特別評価方法認定」以外の場合
            If _credentialCheckBox.Checked = True AndAlso (_credentialMethodCheckBox1.Checked = True OrElse _credentialMethodCheckBox2.Checked = True) Then

                '主体構造はすべて削除する
                .RemoveRange(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材)

            Else

                '等級２と３
                If rank > 1 Then

                    ''''コンクリート種類

                    '普通コンクリート
                    If Me._concreteCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
                    End If
                    '軽量コンクリート
                    If Me._concreteCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_軽量コンクリート, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_軽量コンクリート)
                    End If

                    ''''セメント種類
                    'ポルトランセメント
                    If Me._cementCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
                    End If
                    'フライアッシュセメント
                    If Me._cementCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
                    End If
                    '中庸熱
                    If Me._cementCheckBox3.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
                    End If
                    '高炉セメント
                    If Me._cementCheckBox4.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_高炉セメント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
                    End If
                    'その他のポルトランドセメント
                    If Me._cementCheckBox5.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
                    End If

                    ''''「水セメント比」
                    If rank = 3 Then
                        If Me._waterCementRatioCheckBox1.Checked = True Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下)
                        End If
                        If Me._waterCementRatioCheckBox2.Checked = True Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下)
                        End If
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下)
                    ElseIf rank = 2 Then
                        If Me._waterCementRatioCheckBox2.Checked = True Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下)
                        End If
                        If Me._waterCementRatioCheckBox3.Checked = True Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下, Boolean.TrueString)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下)
                        End If
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下)
                    End If
                    ''''「最小のかぶり厚さ」
                    If Me._minCoveringWidthCheckBox.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保, True.ToString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                    End If

                    ''''部材の設計配筋
                    '施工誤差を考慮した設計かぶり厚さを設定している
                    If Me._designCoveringWidthCheckBox.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
                    End If

                    ''''コンクリートの品質
                    'スランプ
                    If Me._slumpCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
                    End If
                    If Me._slumpCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
                    End If
                    If Me._slumpCheckBox3.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
                    End If
                    '単位水量
                    If Me._waterUnitCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
                    End If
                    If Me._waterUnitCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
                    End If
                    '空気量
                    If Me._airCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
                    End If
                    If Me._airCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他, Boolean.TrueString)
                        ' The detail is stored only when 'other' is checked and the combo text is
                        ' non-empty; an empty combo removes any old detail.
                        If Me._airOtherComboBox.Text.Length > 0 Then
                            .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細, Me._airOtherComboBox.Text)
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細)
                        End If
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細)
                    End If

                    ''''施工計画 
                    'コンクリートの充填方法等
                    'JASS7-8準拠
                    If Me._concreteFillupMethodCheckBox1.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
                    End If
                    'その他
                    If Me._concreteFillupMethodCheckBox2.Checked = True Then
                        .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他, Boolean.TrueString)
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                    End If


                Else
                    '主体構造はすべて削除する
                    .RemoveRange(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート, DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                End If

                ''その他の構造部材
                If _otherStructureMaterialCheckBox.Checked = True Then
                    .SetValue(DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材, Boolean.TrueString)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材)
                End If
            End If
        End With

        '記録図書
        Me.SaveDescription(_descriptionPanel, _document.BuildingDeterioration)

    End Sub

#End Region

#Region "イベントハンドラ"

    ''' <summary>
    ''' Gives the work area focus on mouse entry unless the credential number box has focus, so
    ''' typing there is not interrupted.
    ''' </summary>
    Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
        If _credentialNumberTextBox.Focused = False Then
            _workAreaPanel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reconnects the description panel each time this page's own tab is clicked; clicks on other
    ''' tabs are ignored.
    ''' </summary>
    Private Sub _mainDeteriorationForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
        If selectedDetailForm Is Me Then
            ConnectDescription(_descriptionPanel)
        End If
    End Sub

    ''' <summary>
    ''' コントロールの使用可否状態を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshEnableState()

        ' The grade is read from the checked rank box's Tag, or 0 when none is checked, and drives
        ' the Select Case below.
        Dim rank As Integer = 0
        If Me._rankCheckGroupManager.CheckedItem IsNot Nothing Then
            rank = CType(Me._rankCheckGroupManager.CheckedItem.Tag, Integer)
        End If

        '認定書方法
        Dim credentialChecked As Boolean = _credentialCheckBox.Checked
        ' The method boxes, number box and their labels all follow the credential check box.
        _credentialMethodCheckBox1.Enabled = credentialChecked
        _credentialMethodCheckBox2.Enabled = credentialChecked
        _credentialMethodCheckBox3.Enabled = credentialChecked
        _credentialMethodLabel.Enabled = credentialChecked

        _credentialNumberLabel.Enabled = credentialChecked
        _credentialNumberTextBox.Enabled = credentialChecked

        Select Case rank
            ' Grades 2 and 3 show the main panel unless credentials are used with a method other
            ' than 3. When the main panel is shown, the other-structure panel is placed directly
            ' under it, spaced by both margins.
            Case Is > 1
                '認定書が使用の場合
                If _credentialCheckBox.Checked = True Then

                    'パターン1:　認定方法「特別評価方法認定」
                    If _credentialCheckGroupManager.CheckedItem Is _credentialMethodCheckBox3 Then

                        _blockMainPanel.Visible = True
                        ' Example: a main panel bottom of 400, a bottom margin of 3 and a top
                        ' margin of 3 for the other panel give a top of 406.
                        _blockOtherStructureMaterialPanel.Location = New Point(_blockOtherStructureMaterialPanel.Left, _blockMainPanel.Bottom + _blockMainPanel.Margin.Bottom + _blockOtherStructureMaterialPanel.Margin.Top)
                        _blockOtherStructureMaterialPanel.Visible = True

                        'パターン１の以外の場合
                    Else
                        _blockMainPanel.Visible = False
                        _blockOtherStructureMaterialPanel.Visible = False
                    End If
                Else
                    _blockMainPanel.Visible = True
                    _blockOtherStructureMaterialPanel.Location = New Point(_blockOtherStructureMaterialPanel.Left, _blockMainPanel.Bottom + _blockMainPanel.Margin.Bottom + _blockOtherStructureMaterialPanel.Margin.Top)
                    _blockOtherStructureMaterialPanel.Visible = True
                End If
            ' Grade 1 never shows the main panel; the other-structure panel moves to the main
            ' panel's location, so no gap is left.
            Case Is = 1
                _blockMainPanel.Visible = False
                'パターン1:　認定書が使用
                If _credentialCheckBox.Checked = True Then


                    'パターン1:　認定方法「特別評価方法認定」
                    If _credentialCheckGroupManager.CheckedItem Is _credentialMethodCheckBox3 Then
                        _blockOtherStructureMaterialPanel.Location = _blockMainPanel.Location
                        _blockOtherStructureMaterialPanel.Visible = True
                    Else
                        _blockOtherStructureMaterialPanel.Visible = False
                    End If

                    'パターン2：認定書が未使用
                Else
                    _blockOtherStructureMaterialPanel.Location = _blockMainPanel.Location
                    _blockOtherStructureMaterialPanel.Visible = True
                End If
            ' No grade selected hides both panels.
            Case Else
                _blockMainPanel.Visible = False
                _blockOtherStructureMaterialPanel.Visible = False
        End Select


        'CheckBoxの使用不可状態を更新
        _waterCementRatioCheckBox1.Enabled = (rank = 3)
        ' Box 1 is enabled for grade 3 only, box 2 for grades 2 and 3, and box 3 for grade 2 only,
        ' matching the keys used by SetData and StorePage. A disabled box is also unchecked.
        If _waterCementRatioCheckBox1.Enabled = False Then
            _waterCementRatioCheckBox1.Checked = False
        End If

        _waterCementRatioCheckBox2.Enabled = (rank >= 2)
        If _waterCementRatioCheckBox2.Enabled = False Then
            _waterCementRatioCheckBox2.Checked = False
        End If

        _waterCementRatioCheckBox3.Enabled = (rank = 2)
        If _waterCementRatioCheckBox3.Enabled = False Then
            _waterCementRatioCheckBox3.Checked = False
        End If

        ' The air-content detail combo is editable only while the 'other' air box is checked.
        _airOtherComboBox.Enabled = _airCheckBox2.Checked
    End Sub

    ''' <summary>
    ''' Handles both the credential check box and the credential method group, so changing either
    ''' one recomputes panel visibility.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged, _credentialCheckGroupManager.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' A change of grade re-evaluates panel visibility and the water-cement boxes allowed for that
    ''' grade.
    ''' </summary>
    Private Sub _OnCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _rankCheckGroupManager.CheckedChanged, _waterCementRatioCheckGroupManager.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' On load the container form is fetched again from the building container entry of the active
    ''' document's work pages, and the validation handler is attached to it.
    ''' </summary>
    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm, BuildingContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

    Private Sub _airCheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _airCheckBox2.CheckedChanged
        RefreshEnableState()
    End Sub

#End Region

    ''' <summary>
    ''' 「かぶり厚さ基準値」ボタンをクリックした場合、「かぶり厚さ基準値」ダイアログの表示を行う
    ''' </summary>
    Private Sub _popUpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _popUpButton.Click
        ' An existing dialog is reused, so repeated clicks show the same instance until it closes.
        If _coveringWindow Is Nothing Then
            _coveringWindow = New CoveringDepthDialog(_root)
        End If
        ' Shown with this page's parent as owner.
        _coveringWindow.Show(Me.Parent)
    End Sub

    ''' <summary>
    ''' 「かぶり厚さ基準値」ダイアログを閉じようとした場合の処理：ダイアログを破棄する
    ''' </summary>
    Private Sub _coveringWindow_FormClose() Handles _coveringWindow.FormClose
        ' Disposing the dialog and clearing the field also detaches the WithEvents handler, and
        ' lets the next button click create a new dialog.
        _coveringWindow.Dispose()
        _coveringWindow = Nothing
    End Sub

End Class
End Namespace
