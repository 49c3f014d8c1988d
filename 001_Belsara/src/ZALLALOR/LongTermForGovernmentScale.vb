' Shows and edits three scale checkboxes of the LongTermForGovernment document section, plus a
' description panel. The constructor stores the parent form and tags the description controls.
' RefreshPage calls SetVisible to lay out the page for the document's application timing, then
' SetData to fill it; StorePage writes the three checkbox states back. When the parent raises
' TabPageClicked for this page, ConnectDescription moves the description panel into the parent's
' shared container; WorkPageClosing releases the panel and saves its values.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class LongTermForGovernmentScale
    Inherits LongTermWorkPageFormBase

#Region " 変数定義 "
    '親
    Private WithEvents _mainForGovernmentForm As LongTermForGovernment = Nothing
#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' 規定のインスタンス化(削除禁止)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' 実稼動インスタンス化
    ''' </summary>
    ''' <param name="root">ルート</param>
    ''' <param name="containerKeyValue">保持するコンテナキー</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As LongTermForGovernment)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me._mainForGovernmentForm = deteriorationForm
        Me._displayItemKey = WorkPageKeys.長期_設計内容説明書行政用

#Region "基点コントロールの定義"
        InitializeLongTermForm("", _workAreaPanel)
#End Region

        '操作前にコンテナの初期化を行う
        Me.InitializeControlDesignSettings(Me)
        Me._displayItemLabel.Text = FixedDatas.LongTermForGovernmentTypes.Item(LongTermForGovernmentTypeKeys.規模).Note
        InitializeTabIndex(_workAreaPanel)

        '操作前にコンテナの初期化を行う
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        '記載図書の設定
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each control is tagged with a DescriptionItemKeys value and the panel with its group
        ' key; this panel is what LoadDescription, SaveDescription and ReleaseDescription receive.
        _descriptionCheckBox1.Tag = DescriptionItemKeys.面積表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他

    End Sub


    Public ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property


    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '作業ページの呼び出し元を確定する
        Me._containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm

        '操作前にコンテナの初期化を行う(フォーム表示後に初期化しないとメニューの設定に反映されていない
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

    End Sub

#End Region

#Region " 独自メソッド "

    ''' <summary>ユーザー操作を無効にして初期化</summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        Call ResetControlValues(Me)

        With _document.LongTermForGovernment
            ' Each box mirrors one document key; StorePage writes the same three keys.
            _scaleCheckBox1.Checked = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_一戸の床面積合計40以上)
            _scaleCheckBox2.Checked = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_1の階の床面積40以上)
            _scaleCheckBox3.Checked = .GetBoolValue(DocumentLongTermForGovernmentKeys.住宅の規模_所管行政庁が定める床面積合以上)
        End With

        '記載図書の読み込み
        LoadDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

    ''' <summary>ユーザー操作を無効にして保存</summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        With _document.LongTermForGovernment
            ' A checked box stores the string form of True; an unchecked box removes the key
            ' instead of storing False.
            If _scaleCheckBox1.Checked = True Then
                .SetValue(DocumentLongTermForGovernmentKeys.住宅の規模_一戸の床面積合計40以上, True.ToString)
            Else
                .RemoveValue(DocumentLongTermForGovernmentKeys.住宅の規模_一戸の床面積合計40以上)
            End If
            If _scaleCheckBox2.Checked = True Then
                .SetValue(DocumentLongTermForGovernmentKeys.住宅の規模_1の階の床面積40以上, True.ToString)
            Else
                .RemoveValue(DocumentLongTermForGovernmentKeys.住宅の規模_1の階の床面積40以上)
            End If
            If _scaleCheckBox3.Checked = True Then
                .SetValue(DocumentLongTermForGovernmentKeys.住宅の規模_所管行政庁が定める床面積合以上, True.ToString)
            Else
                .RemoveValue(DocumentLongTermForGovernmentKeys.住宅の規模_所管行政庁が定める床面積合以上)
            End If
        End With

        '記載図書
        SaveDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

    '適用年度毎の表示設定を行う
    Private Sub SetVisible()

        ' From the 平成21年度 timing on, the third box is shown, the second box sits at y 64 and the
        ' panel is 86 high. Earlier timings hide the third box, move the second up to y 32 and
        ' shrink the panel to 60. The first box's caption also depends on the timing.
        If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.平成21年度 Then
            _scaleCheckBox1.Text = "一戸の床面積の合計（共用部分の床面積を除く）が40㎡以上"
            _scaleCheckBox2.Location = New Point(13, 64)
            _scaleCheckBox3.Visible = True
            _workAreaPanel.Size = New System.Drawing.Size(544, 86)
        Else
            _scaleCheckBox1.Text = "一戸の床面積の合計（共用部分の床面積を除く）が55㎡以上（所管行政庁が別に定める場合を含む）"
            _scaleCheckBox2.Location = New Point(13, 32)
            _scaleCheckBox3.Visible = False
            _workAreaPanel.Size = New System.Drawing.Size(544, 60)
        End If

    End Sub

    ''' <summary>ページが表示される直前に処理するべきことを行う(初回のみ)</summary>
    ''' <remarks></remarks>
    Public Overrides Sub ResetPage()
        ' Unlike RefreshPage, this only scrolls the work area back to the top; it neither lays out
        ' nor loads the checkboxes.
        MyBase.ResetPage()
        '表示処理
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
    End Sub

    ''' <summary>ページが表示される直前に処理するべきことを行う(2回目以降)</summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetVisible runs before SetData so captions and layout match the timing before values are
        ' loaded; both run again on each later showing.
        Call SetVisible()
        Call SetData()
        '表示処理
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
    End Sub

    ''' <summary>
    ''' 記載図書コントロールの登録(Descriptionの接続親を設定する)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        ' Returning early when the panel is already attached avoids resizing and moving the shared
        ' container on repeated tab clicks.
        If container.Parent Is _mainForGovernmentForm.ContainerForm.DescriptionContainer Then
            Return
        End If

        container.Parent = _mainForGovernmentForm.ContainerForm.DescriptionContainer
        _mainForGovernmentForm.ContainerForm.DescriptionContainer.Height = container.Height
        ' The bottom of the container is aligned with the bottom of Panel1's client area: with a
        ' client height of 500 and a panel height of 120, the top becomes 380.
        _mainForGovernmentForm.ContainerForm.DescriptionContainer.Location = New Point(_mainForGovernmentForm.ContainerForm.DescriptionContainer.Left, _mainForGovernmentForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - _mainForGovernmentForm.ContainerForm.DescriptionContainer.Height)

        container.Dock = DockStyle.Fill
        container.Visible = True
    End Sub

    ''' <summary>ページを閉じる際に行いたい処理</summary>
    ''' <remarks></remarks>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        '記載図書コントロールの解除
        ReleaseDescription(_descriptionPanel)
        '画面を閉じる前に記載図書を保存します
        SaveDescription(_descriptionPanel, _document.LongTermForGovernment)

    End Sub

#End Region

    ''' <summary>
    ''' Every page that listens to the parent receives this event, and only the selected page
    ''' attaches its panel.
    ''' </summary>
    Private Sub _mainForGovernmentForm_TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase) Handles _mainForGovernmentForm.TabPageClicked
        '記載図書コントロールの表示制御
        If Me Is selectedDetailForm Then
            '選択されたタグに一致する画面だったら
            ConnectDescription(_descriptionPanel)
        End If
    End Sub

    Private Sub _scaleCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _scaleCheckBox1.CheckedChanged, _scaleCheckBox3.CheckedChanged
        ' The first and third boxes exclude each other only from the 平成21年度 timing on, when the
        ' third box is visible.
        If _document.Properties.TimingOfApplication < TimingOfApplicationKeys.平成21年度 Then
            Exit Sub
        End If

        Dim sendObj As CheckBox = DirectCast(sender, CheckBox)
        ' Unchecking never changes the partner box, so clearing it below re-enters this handler,
        ' which exits here. The second box is not wired and stays independent.
        If sendObj.Checked = False Then
            Exit Sub
        End If

        Select Case sendObj.Name
            Case _scaleCheckBox1.Name
                _scaleCheckBox3.Checked = False
            Case _scaleCheckBox3.Name
                _scaleCheckBox1.Checked = False
            Case Else
        End Select
    End Sub

End Class
End Namespace
