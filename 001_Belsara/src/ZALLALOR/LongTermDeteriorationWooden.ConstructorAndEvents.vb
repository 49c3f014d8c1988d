' Drives the long-term deterioration work page for wooden buildings inside a tab of the parent
' LongTermDeterioration form. The constructor sets up the page, tags the description controls with
' their description keys, and registers related checkboxes with CheckGroupManager instances for
' exclusive selection. Checkbox and group change events are routed to RefreshEnableState, and the
' credential-related ones also go to RefleshVisibleState. Before a container menu button acts,
' OnContainerBeforeMenuButtonClick checks that a credential number has been entered. If it has
' not, the click is cancelled, this page's tab is brought forward and a warning is shown.
Option Strict Off

Imports Belsara.ElTabelle
Imports Belsara.AST.GlobalSetting
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.UserObjects
Imports Belsara.Utilitys

Namespace ZALLALOR
Partial Public Class LongTermDeteriorationWooden
    Inherits LongTermWorkPageFormBase

    ''' <summary>
    ''' Holds the parent tab form, set only by the three-argument constructor. WithEvents lets
    ''' TabPageClicked be handled here, and the same reference is used to switch tabs when
    ''' validation fails.
    ''' </summary>
    Private WithEvents _mainDeteriorationForm As LongTermDeterioration = Nothing

#Region "内部変数"

    ' 評価方法：有資格者
    Private WithEvents _evaluationCredentialCheckGroupManager As CheckGroupManager = Nothing
    ' 有資格者のみ（詳細）
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    ' 建物×43
    Private WithEvents _outerWallCheckGroupManager As CheckGroupManager = Nothing
    ' 建物×44
    Private WithEvents _preservativeCheckGroupManager As CheckGroupManager = Nothing
    ' 浴室、脱衣室等、台所、便所ごとに設けられた部分
    Private WithEvents _waterproofBathroomCheckGroupManager As CheckGroupManager = Nothing
    ' 床下
    Private WithEvents _dampproofMethodCheckGroupManager As CheckGroupManager = Nothing
    ' 床下の地面
    Private WithEvents _underFloorVentilationCheckGroupManger As CheckGroupManager = Nothing
    ' 床下
    Private WithEvents _termiteRepellingCheckGroupManager As CheckGroupManager = Nothing
    ' 防蟻処理の方法
    Private WithEvents _termiteRepellingDetailCheckGroupManager As CheckGroupManager = Nothing
    ' 小屋裏高さ
    Private WithEvents _underfloorHeightCheckGroupManger As CheckGroupManager = Nothing

#End Region

    ''' <summary>
    ''' 作業フォームを参照できます。
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Runs only the base constructor and InitializeComponent. It creates no check groups and sets
    ''' no display key or parent form; those are set only in the other constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストレクタ
    ''' </summary>
    ''' <param name="root">ドキュメントルート</param>
    ''' <param name="containerKeyValue">コンテナキー</param>
    ''' <param name="deteriorationForm">構造躯体等の劣化用フォーム</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As LongTermDeterioration)
        MyBase.New(root, containerKeyValue)
        Me.InitializeComponent()
        Me._mainDeteriorationForm = deteriorationForm
        ' The display key must be set before the next line, because InitializeLongTermForm
        ' receives the Note looked up from FixedDatas.DisplayItemTypes with this key.
        Me._displayItemKey = WorkPageKeys.長期_構造躯体等劣化
        Me.InitializeLongTermForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, Me._workAreaPanel)
        Me.InitializeControlDesignSettings(Me)
        Me.InitializeControlColorSettings()
        Me._displayItemHeaderLabel2.Visible = False

        ' Tab order is set after the design and color settings, so it applies to the fully
        ' initialized work area panel.
        Me.InitializeTabIndex(Me._workAreaPanel)
        ' Subscribes to the container form's pre-menu event so that the credential-number check
        ' can cancel the menu action.
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

        ' 記述の関連付け
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ2
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.立面図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.断面図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.伏図等
        Me._descriptionCheckBox6.Tag = DescriptionItemKeys.平面図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2

        ' チェックボックスの排他制御用のクラスに個々のチェックボックスを登録します()

        ' 評価方法：有資格者
        Me._evaluationCredentialCheckGroupManager = New CheckGroupManager
        Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox1)
        Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox2)
        Me._evaluationCredentialCheckGroupManager.AddItem(_evaluationCredentialMethodCheckBox3)

        ' 有資格者のみ
        Me._credentialCheckGroupManager = New CheckGroupManager
        Me._credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        Me._credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)


        ' 建物×43
        Me._outerWallCheckGroupManager = New CheckGroupManager
        Me._outerWallCheckGroupManager.AddItem(_outerWallStructureCheckBox)
        Me._outerWallCheckGroupManager.AddItem(_outerWallK3CheckBox)
        Me._outerWallCheckGroupManager.AddItem(_outerWallOtherCheckBox)

        ' 建物×44
        Me._preservativeCheckGroupManager = New CheckGroupManager
        Me._preservativeCheckGroupManager.AddItem(_preservativeCheckBox2)
        Me._preservativeCheckGroupManager.AddItem(_preservativeCheckBox3)
        Me._preservativeCheckGroupManager.AddItem(_preservativeCheckBox4)

        ' 浴室、脱衣室等、台所、便所ごとに設けられた部分
        Me._waterproofBathroomCheckGroupManager = New CheckGroupManager
        Me._waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox1)
        Me._waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox2)
        Me._waterproofBathroomCheckGroupManager.AddItem(_waterproofBathroomCheckBox3)

        ' 床下
        Me._dampproofMethodCheckGroupManager = New CheckGroupManager
        Me._dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox1)
        Me._dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox2)
        Me._dampproofMethodCheckGroupManager.AddItem(_dampproofMethodCheckBox3)

        ' Groups the three underfloor ventilation detail checkboxes; this group raises no handled
        ' event in this part of the class.
        Me._underFloorVentilationCheckGroupManger = New CheckGroupManager
        Me._underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationCheckGroupManger.AddItem(_underFloorVentilationDetailCheckBox3)

        ' 床下およびその周辺
        Me._termiteRepellingCheckGroupManager = New CheckGroupManager
        Me._termiteRepellingCheckGroupManager.AddItem(_termiteRepellingCheckBox1)
        Me._termiteRepellingCheckGroupManager.AddItem(_termiteRepellingCheckBox2)

        ' 防蟻処理の方法
        Me._termiteRepellingDetailCheckGroupManager = New CheckGroupManager
        Me._termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox1)
        Me._termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox2)
        Me._termiteRepellingDetailCheckGroupManager.AddItem(_termiteRepellingDetailCheckBox3)

        ' 小屋裏高さ
        Me._underfloorHeightCheckGroupManger = New CheckGroupManager
        Me._underfloorHeightCheckGroupManger.AddItem(_underfloorHeightCheckBox1)
        Me._underfloorHeightCheckGroupManger.AddItem(_underfloorHeightCheckBox2)

End Sub

    ''' <summary>
    ''' Blocks the container menu action when a credential method is chosen but its number field is
    ''' empty. Because of the ElseIf, only the first missing number is reported. For example, if an
    ''' evaluation method box is checked and _evaluationCredentialNumberTextBox is empty, that box
    ''' is the error control, whatever the state of the second group.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        Dim errControl As Windows.Forms.Control = Nothing

        ' 旧建物には適用しない
        If (Me._isNewFormat = True) Then

            ' 有資格者のみ(詳細)
            If (_evaluationCredentialCheckGroupManager.CheckedItem Is Nothing = False) And _
               (_evaluationCredentialNumberTextBox.Text.Length = 0) Then
                errControl = _evaluationCredentialNumberTextBox

            ElseIf (_credentialCheckBox.Checked = True) And _
                   (_credentialCheckGroupManager.CheckedItem Is Nothing = False) And _
                   (_credentialNumberTextBox.Text.Length = 0) Then
                errControl = _credentialNumberTextBox

            End If
        End If

        ' The error path selects the page, cancels the action, focuses the field and then warns,
        ' so the user lands on the empty field after closing the message.
        If (errControl Is Nothing = False) Then
            ' When another tab is showing, the pages are searched for the one whose Tag is this
            ' form, and that page is selected. If this page is already showing, no search is made.
            If (Me._mainDeteriorationForm.MainTab.SelectedTab.Tag Is Me) = False Then
                For Each tabpage As TabPage In Me._mainDeteriorationForm.MainTab.TabPages
                    If tabpage.Tag Is Me Then
                        Me._mainDeteriorationForm.MainTab.SelectedTab = tabpage
                        Exit For
                    End If
                Next
            End If

            ' cancel is passed ByRef, so setting it here tells the container not to carry out the
            ' menu button's action.
            cancel = True
            errControl.Focus()
            MessageBox.Show("番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Entering the work area with the mouse moves focus to the panel. This is skipped while either
    ''' number text box has focus, so text being typed there is not interrupted.
    ''' </summary>
    Private Sub _workAreaPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.MouseEnter
        ' 番号欄が入力中でない場合、マウスが入った時にフォーカスをセットする。
        If Me._evaluationCredentialNumberTextBox.Focused = False AndAlso _
           Me._credentialNumberTextBox.Focused = False Then
            Me._workAreaPanel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only clicks on this page's own tab connect the description area; clicks on other detail
    ''' forms in the parent are ignored.
    ''' </summary>
    Private Sub _mainDeteriorationForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainDeteriorationForm.TabPageClicked
        If selectedDetailForm Is Me Then
            ' 旧建物の場合メニュー項目に「記述」を含まないため、記述領域の接続を行わない。
            If Me._isNewFormat = True Then
                Me.ConnectDescription(Me._descriptionPanel)
            End If
        End If
    End Sub

    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On load, the container form is looked up again from the active document's long-term
        ' container and cast to LongTermContainer. The pre-menu handler is then attached to that
        ' instance.
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick
    End Sub

    '2010/12/14_s
#Region "チェックボックスの排他制御と各章の画面制御"
    ''' <summary>
    ''' 2010/12/07
    ''' 建物
    ''' 今回の改修工事⇔Enableの変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _outerWallCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As ZALLALOR.CheckGroupManager.CheckedChangedEventArgs) Handles _outerWallCheckGroupManager.CheckedChanged

        '今回の改修工事⇔Enableの変更
        RefreshEnableState()


    End Sub

    ''' <summary>
    ''' 2010/12/07
    ''' 土台,横架材端部、又は柱等の脚部の防腐措置等⇔Enableの変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _termiteRepellingCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As ZALLALOR.CheckGroupManager.CheckedChangedEventArgs) Handles _termiteRepellingCheckGroupManager.CheckedChanged

        '土台,横架材端部、又は柱等の脚部の防腐措置等⇔Enableの変更
        RefreshEnableState()

    End Sub

    ''' <summary>
    ''' 床下の換気に関する特記 -> 床下換気口の状況に関する特記 以下の要素⇔Enableの変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _underFloorVentilationCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underFloorVentilationCheckBox.CheckedChanged

        '床下の換気に関する特記 -> 床下換気口の状況に関する特記 以下の要素⇔Enableの変更
        Me.RefreshEnableState()

    End Sub

    ''' <summary>
    ''' 2010/12/08 
    ''' 小屋裏に関する特記③
    ''' 小屋裏高さ①の　以下の要素⇔Enableの変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _underfloorHeightCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _underfloorHeightCheckBox.CheckedChanged

        '63制御　63 小屋裏に関する特記③
        Me.RefreshEnableState()

    End Sub


    ''' <summary>
    ''' One handler serves the credential checkbox, the third evaluation method box and both
    ''' credential group managers. Visibility is refreshed before enablement, so the enable state is
    ''' worked out on the updated visible layout.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged, _evaluationCredentialMethodCheckBox3.CheckedChanged, _evaluationCredentialCheckGroupManager.CheckedChanged, _credentialCheckGroupManager.CheckedChanged
        ' 有資格者のみ細分化の表示状態を変更
        Me.RefleshVisibleState()
        ' 入力項目の制御
        Me.RefreshEnableState()
    End Sub

#End Region
    '2010/12/14_e

    ''' <summary>
    ''' コントロールの色設定を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeControlColorSettings()
        ' 見出し部
        Dim headerControls() As Control _
                = {Me._displayItemHeaderLabel1, Me._displayItemHeaderLabel2}
        ' 入力項目部
        Dim inputItemControls() As Control _
                = {Me._headerLabel1, Me._headerLabel2, Me._headerLabel3, Me._headerLabel4, Me._headerLabel5, _
                    Me._headerLabel6, Me._headerLabel7, Me._headerLabel8, Me._headerLabel9, Me._headerLabel10, Me._headerLabel11}

        ' 色を設定
        Me.InitializeLongTermColorSettings(headerControls, inputItemControls)
    End Sub

End Class
End Namespace
