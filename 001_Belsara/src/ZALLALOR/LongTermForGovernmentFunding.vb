' Edits the funding-plan section of the government-use long-term design description, which has two
' checkboxes for construction cost and maintenance cost plus a shared description-document panel.
' RefreshPage calls SetData to copy the document's flags into the controls, and StorePage writes
' the controls back to the document. The parent view form raises TabPageClicked, and this page
' then moves its description panel into the parent container's description area. When the page
' closes, the panel is released and its values are saved once more.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' 資金計画ビューフォームクラス
''' </summary>
Public Class LongTermForGovernmentFunding
    Inherits LongTermWorkPageFormBase


#Region " 変数 "

    ''' <summary>
    ''' Parent view form passed to the constructor; WithEvents lets the Handles clause below receive
    ''' its TabPageClicked event.
    ''' </summary>
    Private WithEvents _mainForGovernmentForm As LongTermForGovernment = Nothing  '概要書長期ビューフォーム

#End Region


#Region " 公開プロパティ "

    ''' <summary>
    ''' Exposes the scrolling panel that holds this page's input controls.
    ''' </summary>
    Public ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property
#End Region

#Region " コンストラクタ "

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The base constructor runs first, so _root, the container key and the base controls exist
    ''' before this page's key, label, tab order and description tags are set.
    ''' </summary>
    Public Sub New(ByVal root As Root, _
                                ByVal containerKeyValue As WorkPageContainerKeys, _
                                ByVal deteriorationForm As LongTermForGovernment)

        MyBase.New(root, containerKeyValue)

        InitializeComponent()

        '概要書長期ビューフォームの設定
        _mainForGovernmentForm = deteriorationForm
        _displayItemKey = WorkPageKeys.長期_設計内容説明書行政用

        'フォーム上の各コントロールの初期設定を行う
        InitializeLongTermForm("", _workAreaPanel)

        ' 再初期化
        InitializeControlDesignSettings(Me)

        ' The heading text comes from the fixed-data note for the funding-plan entry, not from the
        ' designer.
        _displayItemLabel.Text = FixedDatas.LongTermForGovernmentTypes.Item(LongTermForGovernmentTypeKeys.資金計画).Note

        '挿入タブインデックスの設定
        InitializeTabIndex(_workAreaPanel)

        'コンテナのメニュー切り替えイベントを捕捉
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        '記載図書の登録
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ3
        ' The panel's tag holds the description group key, and each description control's tag
        ' holds its item key.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.申請書
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他

    End Sub

#End Region

    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Looks up the long-term container from the active document and casts it; a container form
        ' of any other type makes CType throw.
        _containerForm = CType(_root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        'コンテナのメニュー切り替えイベントを捕捉
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

#Region " 入力情報設定 "

    Private Sub SetData()
        ' Controls are reset before the document is read.
        ResetControlValues(Me)

        Dim document As DocumentLongTermForGovernment
        document = _document.LongTermForGovernment

        _fundingCheckBox1.Checked = document.GetBoolValue(DocumentLongTermForGovernmentKeys.資金計画_建築に要する費用)
        _fundingCheckBox2.Checked = document.GetBoolValue(DocumentLongTermForGovernmentKeys.資金計画_維持保全に要する費用)


        document = Nothing

        '記載図書の読み込み
        LoadDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

    Public Overrides Sub StorePage()
        MyBase.StorePage()

        Dim document As DocumentLongTermForGovernment
        document = _document.LongTermForGovernment

        ' A checked box stores the string "True"; an unchecked box removes the key, so no "False"
        ' entry is kept.
        If _fundingCheckBox1.Checked = True Then
            document.SetValue(DocumentLongTermForGovernmentKeys.資金計画_建築に要する費用, "True")
        Else
            document.RemoveValue(DocumentLongTermForGovernmentKeys.資金計画_建築に要する費用)
        End If

        If _fundingCheckBox2.Checked = True Then
            document.SetValue(DocumentLongTermForGovernmentKeys.資金計画_維持保全に要する費用, "True")
        Else
            document.RemoveValue(DocumentLongTermForGovernmentKeys.資金計画_維持保全に要する費用)
        End If


        document = Nothing

        '記載図書の書き込み
        SaveDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ' Scrolls the work area back to the top after the base reset.
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
    End Sub

    ''' <summary>
    ''' 画面表示の更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' Reloads the controls from the document, then returns the scroll position to the top.
        SetData()
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
    End Sub

#End Region

#Region " 記載図書区分選択コントロール関連 "

    ''' <summary>
    ''' 記載図書区分選択コントロールを正しい位置に接続する
    ''' </summary>
    ''' <param name="container"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        ' Leaves early when the panel is already hosted there, so its size and position are not
        ' set again.
        If container.Parent Is _mainForGovernmentForm.ContainerForm.DescriptionContainer Then
            Exit Sub
        End If
        container.Parent = _mainForGovernmentForm.ContainerForm.DescriptionContainer
        _mainForGovernmentForm.ContainerForm.DescriptionContainer.Height = container.Height
        ' Puts the container's bottom edge at the bottom of Panel1; for example, a client height
        ' of 600 and a panel height of 120 give a top of 480.
        _mainForGovernmentForm.ContainerForm.DescriptionContainer.Location = New System.Drawing.Point(_mainForGovernmentForm.ContainerForm.DescriptionContainer.Left, _
                                                                                                  _mainForGovernmentForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - _
                                                                                                      _mainForGovernmentForm.ContainerForm.DescriptionContainer.Height)
        container.Dock = DockStyle.Fill
        container.Visible = True
    End Sub

    ''' <summary>
    ''' 記載図書区分選択コントロールを最前面に表示するイベントの解放
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()

        'フレーム最前面表示イベントの解放
        MyBase.WorkPageClosing()

        'コントロールの解放と記載図書の書き込み
        ReleaseDescription(_descriptionPanel)
        ' Saving runs after the release, so the description values are written to the document on
        ' close as well.
        SaveDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

#End Region

#Region "子フォームのイベント"

    ''' <summary>
    ''' Several detail pages share the same description area, so the panel is attached only when the
    ''' clicked page is this instance.
    ''' </summary>
    Private Sub _mainForGovernmentForm_TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase) Handles _mainForGovernmentForm.TabPageClicked
        'フレームを最前面にする
        If selectedDetailForm Is Me Then
            ConnectDescription(_descriptionPanel)
        End If
    End Sub

#End Region

End Class
End Namespace
