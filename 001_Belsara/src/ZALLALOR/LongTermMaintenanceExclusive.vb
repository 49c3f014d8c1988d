' A work page with eight check boxes and a description panel, bound to the document's
' LongTermMaintenance data for the exclusive-piping maintenance items. RefreshPage calls SetData,
' which reads each key's boolean into its check box and loads the description. StorePage writes
' the checked boxes back under the same keys and saves the description. WorkPageClosing releases
' the description panel and then saves it. When the owning LongTermMaintenance form reports that
' this page's tab was clicked, the description panel is moved into that form's shared description
' container.
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
''' <summary>
''' 長期優良住宅:維持管理_専用配管
''' </summary>
Public Class LongTermMaintenanceExclusive
  Inherits LongTermWorkPageFormBase

  '==========================================================================================
  ' 宣言
  '==========================================================================================
#Region " 宣言 "

  ''' <summary>メインフォーム</summary>
  Private WithEvents _mainMaintenanceForm As LongTermMaintenance = Nothing

#End Region

  '==========================================================================================
  ' コンストラクタ
  '==========================================================================================
#Region " コンストラクタ "

  ''' <summary>
  ''' コンストラクタ
  ''' </summary>
  ''' <remarks>デザイナの表示用</remarks>
  Public Sub New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' コンストラクタ
  ''' </summary>
  ''' <param name="root">ルートオブジェクト</param>
  ''' <param name="containerKeyValue">格納するコンテナオブジェクト</param>
  Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, _
                  ByVal maintenanceForm As LongTermMaintenance)
    ' The owning maintenance form is stored before anything else so that its TabPageClicked event
    ' is wired through WithEvents and ConnectDescription can reach its ContainerForm.
    MyBase.New(root, containerKeyValue)
    InitializeComponent()

    ' コントロールの初期化
    _mainMaintenanceForm = maintenanceForm

    ' 品確表項目キー設定
    _displayItemKey = WorkPageKeys.長期_維持管理

    ' パネルの初期化
    '(※通常用)
    InitializeLongTermForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

    ' 全てのコントロールのデザインをまとめて初期化
    InitializeControlDesignSettings(Me)

    'コンテナの色をセット
    InitializeControlColorSettings()

    'TabIndexの初期化
    InitializeTabIndex(_workAreaPanel)

    ' 前のボタンクリックイベントの登録（説明文）
    AddHandler _containerForm.BeforeMenuButtonClick, _
      AddressOf OnContainerBeforeMenuButtonClick

    ' Tagプロパティをセット
    _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
    ' Each description control gets its group or item key through Tag. The panel that carries them
    ' is what LoadDescription, SaveDescription and ReleaseDescription receive.
    _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
    _descriptionCheckBox2.Tag = DescriptionItemKeys.配置図
    _descriptionCheckBox3.Tag = DescriptionItemKeys.平面図
    _descriptionCheckBox4.Tag = DescriptionItemKeys.基礎伏図
    _descriptionCheckBox5.Tag = DescriptionItemKeys.構造図
    _descriptionCheckBox6.Tag = DescriptionItemKeys.設備図
    _descriptionTextBox1.Tag = DescriptionItemKeys.その他
    _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
  End Sub

#End Region

  '==========================================================================================
  ' プロパティ
  '==========================================================================================
#Region " プロパティ "

  ''' <summary>作業領域のパネルの取得</summary>
  Public ReadOnly Property WorkAreaPanel() As Panel
    Get
      ' Exposes the panel that InitializeLongTermForm and InitializeTabIndex were given, so
      ' callers can work with the page's input area.
      Return _workAreaPanel
    End Get
  End Property

#End Region

  '==========================================================================================
  ' イベントハンドラ
  '==========================================================================================
#Region " イベントハンドラ "

  ''' <summary>
  ''' メインフォーム：タブページが選択された場合に発生します
  ''' </summary>
  Private Sub _mainMaintenanceForm_TabPageClicked(ByVal selectedDetailForm As WorkPageFormBase) Handles _mainMaintenanceForm.TabPageClicked
    ' The event is raised for whichever detail page was selected, so only the page matching this
    ' instance moves its description panel.
    If Me Is selectedDetailForm Then
      ConnectDescription(_descriptionPanel)
    End If
  End Sub

  ''' <summary>
  ''' Looks up the long-term container form through the active document's container collection and
  ''' casts it to LongTermContainer before subscribing to its menu-button event.
  ''' </summary>
  Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '説明文
    _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
    AddHandler _containerForm.BeforeMenuButtonClick, _
      AddressOf OnContainerBeforeMenuButtonClick
  End Sub

  ''' <summary>
  ''' コントロールの色をセットします
  ''' </summary>
  Private Sub InitializeControlColorSettings()
    ' 品確表項目のコントロール配列の設定
    Dim targets As Control() = New Control() {Me._displayItemHeaderLabel1}

    'ヘッダーのコントロール配列の設定
    Dim headerLabels As Control() = New Control() { _
                                Me._headerLabel1, Me._headerLabel2, Me._headerLabel3, Me._headerLabel4, Me._headerLabel5}

    ' 色の設定
    InitializeLongTermColorSettings(targets, headerLabels)
  End Sub

#End Region

  '==========================================================================================
  ' メソッド
  '==========================================================================================
#Region " メソッド "

  ''' <summary>
  ''' データを設定します
  ''' </summary>
  Private Sub SetData()
    ' Each check box reads the key that StorePage writes for the same box, so the two methods must
    ' list the same eight keys in matching pairs.
    With _document.LongTermMaintenance
      ' コンクリート内への埋め込みなし
      _concreteCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_コンクリート内への埋め込みなし)
      ' 他住戸専用部内への設置なし
      _otherRoomCheckBox1.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置なし)
      ' 他住戸専用部内への設置なし(ただし書き)
      _otherRoomCheckBox2.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置_ただし書き規定適用)
      ' 地中埋設管と上のコンクリート打設なし
      _undergroundCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_地中埋設管_コンクリート打設なし)
      ' 内面が平滑である
      _insideSmoothCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_排水管内面が平滑)
      ' たわみ、抜け等が生じないよう設置
      _installationStateCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_たわみ抜け等が生じないよう設置)
      ' 排水管の清掃措置：
      _drainpipeCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_専用排水管_必要な清掃措置の確保)
      ' 配管点検口
      _inspectionStepCheckBox.Checked = .GetBoolValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_配管点検口_主要接合部等の点検措置等の確保)
    End With

    ' 説明文
    LoadDescription(_descriptionPanel, _document.LongTermMaintenance)
  End Sub

  ''' <summary>
  ''' Reparenting is skipped when the panel already sits in the container, so repeated tab clicks do
  ''' not resize or move it again.
  ''' </summary>
  Protected Overrides Sub ConnectDescription(ByVal container As Control)
    If container.Parent IsNot _mainMaintenanceForm.ContainerForm.DescriptionContainer Then
      container.Parent = _mainMaintenanceForm.ContainerForm.DescriptionContainer
      ' The shared container takes the panel's own height, so each page's description area keeps
      ' its designed size.
      _mainMaintenanceForm.ContainerForm.DescriptionContainer.Height = container.Height
      ' Places the container flush with the bottom of Panel1: top = Panel1 client height −
      ' container height. For example, 600 − 150 puts its top edge at y = 450. The height must be
      ' set first, because this uses the updated value.
      _mainMaintenanceForm.ContainerForm.DescriptionContainer.Location = _
        New Point(_mainMaintenanceForm.ContainerForm.DescriptionContainer.Left, _
                  _mainMaintenanceForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height _
                  - _mainMaintenanceForm.ContainerForm.DescriptionContainer.Height)
      ' Docking is applied after reparenting so the panel fills the container at its new size and
      ' is then shown.
      container.Dock = DockStyle.Fill
      container.Visible = True
    End If
  End Sub

  ''' <summary>
  ''' ページの入力を初期化します
  ''' </summary>
  ''' <remarks>PrintPageでも呼び出されるので注意すること</remarks>
  Public Overrides Sub ResetPage()
    ' The base reset runs first. This page adds no input resets of its own, only the scroll reset
    ' below.
    MyBase.ResetPage()

    ' 入力項目の初期化
    ' (なし)

    ' スクロールを一番上へ
    _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
  End Sub

  ''' <summary>
  ''' ページを再描画します
  ''' </summary>
  Public Overrides Sub RefreshPage()
    ' SetData runs after the base refresh, so the controls end up showing the current document
    ' values.
    MyBase.RefreshPage()

    ' コントロールの値を設定
    SetData()

    ' スクロールを一番上へ
    _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
  End Sub

  ''' <summary>
  ''' ページを閉じます
  ''' </summary>
  Public Overrides Sub WorkPageClosing()
    ' The description panel is released before its contents are saved into the document.
    MyBase.WorkPageClosing()

    ' 説明文
    ReleaseDescription(_descriptionPanel)
    ' Saves the description panel's contents into the same LongTermMaintenance object that SetData
    ' loads them from.
    SaveDescription(_descriptionPanel, _document.LongTermMaintenance)
  End Sub

  ''' <summary>
  ''' ページの入力内容を保存します
  ''' </summary>
  Public Overrides Sub StorePage()
    ' The base store runs before this page writes its own keys.
    MyBase.StorePage()

    ' 入力内容の保存
    With _document.LongTermMaintenance
      ' コンクリート内への埋め込みなし
      If _concreteCheckBox.Checked Then
        ' Values are stored as the string "True", the form that GetBoolValue reads back in
        ' SetData.
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_コンクリート内への埋め込みなし, "True")
      End If

      ' 他住戸専用部内への設置なし
      If _otherRoomCheckBox1.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置なし, "True")
      End If

      ' 他住戸専用部内への設置なし(ただし書き)
      If _otherRoomCheckBox2.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_他住戸専用部内への設置_ただし書き規定適用, "True")
      End If

      ' 地中埋設管と上のコンクリート打設なし
      If _undergroundCheckBox.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_地中埋設管_コンクリート打設なし, "True")
      End If

      ' 内面が平滑である
      If _insideSmoothCheckBox.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_排水管内面が平滑, "True")
      End If

      ' たわみ、抜け等が生じないよう設置
      If _installationStateCheckBox.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_排水管の性状等_たわみ抜け等が生じないよう設置, "True")
      End If

      ' 排水管の清掃措置：
      If _drainpipeCheckBox.Checked Then
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_専用排水管_必要な清掃措置の確保, "True")
      End If

      ' 配管点検口
      If _inspectionStepCheckBox.Checked Then
        ' The last check box follows the same pattern, writing "True" under the key that SetData
        ' reads for the inspection-opening box.
        .SetValue(DocumentLongTermMaintenanceKeys.維持管理_専用配管_配管点検口_主要接合部等の点検措置等の確保, "True")
      End If
    End With

    ' 説明文
    SaveDescription(_descriptionPanel, _document.LongTermMaintenance)
  End Sub

#End Region

End Class
End Namespace
