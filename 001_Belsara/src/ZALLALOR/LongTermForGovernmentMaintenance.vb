' Provides the work page that edits the 維持保全 section of the document's LongTermForGovernment data,
' with two flag checkboxes and a description panel. RefreshPage loads the controls through
' SetData, and StorePage writes them back. The description panel has no fixed place on this page.
' When the owning LongTermForGovernment form raises TabPageClicked for this page, the panel is
' moved into that form container's shared description area. On closing, the page releases the
' panel and saves the description again.
Imports Belsara
Imports Belsara.AppObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class LongTermForGovernmentMaintenance
    Inherits LongTermWorkPageFormBase


    ''' <summary>
    ''' Owning form. WithEvents lets its TabPageClicked reach this page, and its ContainerForm
    ''' supplies the host for the description panel.
    ''' </summary>
    Private WithEvents _mainForGovernmentForm As LongTermForGovernment = Nothing

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


#End Region

    ''' <summary>
    ''' Only this constructor links the page to its owning form and document keys. The parameterless
    ''' one only builds the controls.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys, ByVal deteriorationForm As LongTermForGovernment)

        MyBase.New(root, containerKeyValue)
        InitializeComponent()
        _mainForGovernmentForm = deteriorationForm

        ' The display key is set before the base initialization and design settings run.
        Me._displayItemKey = WorkPageKeys.長期_設計内容説明書行政用
        Me.InitializeLongTermForm("", Me._workAreaPanel)
        InitializeControlDesignSettings(Me)

        ' コントロールコンテナの初期化
        Me._displayItemLabel.Text = Belsara.FixedDataObjects.FixedDatas.LongTermForGovernmentTypes(Belsara.FixedDataObjects.LongTermForGovernmentTypeKeys.維持保全).Note

        ' [tabIndexの設定]
        InitializeTabIndex(Me._workAreaPanel)

        '書き込み用のイベントを設定
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

        ' The panel and its child controls are tagged with the description group and item keys
        ' they stand for.
        Me._descriptionPanel.Tag = Belsara.DocumentObjects.DescriptionGroupKeys.グループ2
        Me._descriptionCheckBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.申請書
        Me._descriptionCheckBox2.Tag = Belsara.DocumentObjects.DescriptionItemKeys.計画書
        Me._descriptionTextBox1.Tag = Belsara.DocumentObjects.DescriptionItemKeys.その他
    End Sub

    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    Private Sub LongTermWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The container form is looked up from the active document's 長期 container before the write
        ' handler is attached.
        _containerForm = DirectCast(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.長期).ContainerForm, LongTermContainer)
        '書き込み用のイベントを設定
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick

    End Sub

    Private Sub SetData()

        ' Controls are cleared first, so a key missing from the document leaves its checkbox in
        ' the reset state.
        ResetControlValues(Me)
        With Me._document.LongTermForGovernment
            Me._maintenanceCheckBox1.Checked = .GetBoolValue(DocumentLongTermForGovernmentKeys.維持保全_期間30年以上)
            Me._maintenanceCheckBox2.Checked = .GetBoolValue(DocumentLongTermForGovernmentKeys.維持保全_その他の基準へ適合)
        End With

        LoadDescription(Me._descriptionPanel, Me._document.LongTermForGovernment)

    End Sub

    ''' <summary>
    ''' ファイル書き込み用イベントハンドラー
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub StorePage()

        MyBase.StorePage()

        With Me._document.LongTermForGovernment
            ' A checked box stores the string "True" and an unchecked one removes the key, so the
            ' document holds only the flags that are set.
            If Me._maintenanceCheckBox1.Checked Then
                .SetValue(DocumentLongTermForGovernmentKeys.維持保全_期間30年以上, "True")
            Else
                .RemoveValue(DocumentLongTermForGovernmentKeys.維持保全_期間30年以上)
            End If
            If Me._maintenanceCheckBox2.Checked Then
                .SetValue(DocumentLongTermForGovernmentKeys.維持保全_その他の基準へ適合, "True")
            Else
                .RemoveValue(DocumentLongTermForGovernmentKeys.維持保全_その他の基準へ適合)
            End If
        End With

        ' Description values are saved after the base store and the two flags.
        SaveDescription(Me._descriptionPanel, Me._document.LongTermForGovernment)


    End Sub

    Public Overrides Sub ResetPage()

        MyBase.ResetPage()

        ' Scrolls the work area back to the top after a reset.
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum()

    End Sub

    Public Overrides Sub RefreshPage()

        MyBase.RefreshPage()

        ' Reloads from the document before scrolling to the top, so the refreshed page opens at
        ' its first field.
        SetData()

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum()

    End Sub

    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)

        ' Reparents only when the panel is not already hosted, so repeated tab clicks skip the
        ' resize and move. For example, a Panel1 client height of 500 and a container height of
        ' 120 place the host at y = 380, bottom-aligned.
        If container.Parent Is Me._mainForGovernmentForm.ContainerForm.DescriptionContainer = False Then

            container.Parent = Me._mainForGovernmentForm.ContainerForm.DescriptionContainer
            Me._mainForGovernmentForm.ContainerForm.DescriptionContainer.Height = container.Height
            Me._mainForGovernmentForm.ContainerForm.DescriptionContainer.Location = New System.Drawing.Point(Me._mainForGovernmentForm.ContainerForm.DescriptionContainer.Left, Me._mainForGovernmentForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainForGovernmentForm.ContainerForm.DescriptionContainer.Height)
            container.Dock = System.Windows.Forms.DockStyle.Fill
            container.Visible = True
        End If

    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' Detaches the panel from the shared host, then saves its values into the document.
        Me.ReleaseDescription(Me._descriptionPanel)
        Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermForGovernment)
    End Sub
    Private Sub _mainForGovernmentForm_TabPageClicked(ByVal selectedDetailForm As LongTermWorkPageFormBase) Handles _mainForGovernmentForm.TabPageClicked
        ' The event carries whichever detail page was clicked. Only the clicked page attaches its
        ' own panel.
        If selectedDetailForm Is Me Then
            Me.ConnectDescription(Me._descriptionPanel)
        End If
    End Sub
End Class
End Namespace
