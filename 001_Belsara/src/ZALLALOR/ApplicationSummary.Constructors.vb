' Builds the applicant summary work page, with its sheets, tabs and date row. The constructor
' initializes controls and sheet cells, binds data, makes sure the application container holds a
' form, and then hooks that form's menu click and the tab selection change. In the 新規 and 変更 modes
' the manager and contractor tabs are removed. The construction modes show an application date row
' and push the tab control down. A button is then shifted left to match the number of tabs
' removed.
Imports Belsara.ElTabelle
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

#Region "  Designer"

#End Region

#Region "Member"

#End Region

#Region "Property"

    '★規格
    Private _preThermalStandardMode As ThermalStandardModeKeys = ThermalStandardModeKeys.None

#End Region


#Region "初期化、開始"
    ''' <summary>
    ''' INIT
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' この呼び出しはデザイナで必要です。

    End Sub

    ''' <summary>
    ''' INIT
    ''' </summary>
    ''' <param name="root"></param>
    ''' <param name="containerKeyValue"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()
        'コントロールに対するデフォルトのデザイン設定
        Me.InitializeControlDesignSettings(Me)
        InitializeTabIndex(Me)
        Dim pt As System.Drawing.Point
        ' The tab count is taken before any tabs are removed, so that comparing it with
        ' TabPageCount2 later gives the number removed.
        Dim tabPageCount As Int32 = _tabControl.TabPages.Count
        Dim TabPageCount2 As Int32
        _scrollPanel.TabIndex = 0

        'シートセル初期化
        evaluatItemSheet_Initialize()

        ' Moves the group box into the scroll panel, so it is laid out and scrolled with the
        ' panel's other contents.
        _liquefyInfoProvideGroupBox.Parent = _scrollPanel

        ' 画面にデータバインド
        LoadData()

        'PageControl部のMDI化処理追加
        If Not _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.申請書) Then
            _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.申請書)
            If _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.申請書).ContainerForm Is Nothing Then
                _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.申請書).NewForm()
            End If
        End If

        _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.申請書).ContainerForm

        ' The handler is attached to the container form, which the container collection holds and
        ' can share with other pages.
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
        AddHandler _tabControl.SelectedIndexChanged, AddressOf tabControl_SelectedIndexChanged
        ' In 新規 and 変更 modes the manager and contractor tabs are taken off, which changes the tab
        ' count used at the end.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _tabControl.TabPages.Remove(_pageManager)
            _tabControl.TabPages.Remove(_pageContractor)
        End If


        '==================================================
        '    グループチェックマネージャ
        '==================================================
        _checkGroupManager = New CheckGroupManager
        ' The not-measure and measure check boxes are registered together in one
        ' CheckGroupManager.
        With _checkGroupManager
            ' 評価/計測
            .AddItem(_notMeasureCheckBox)
            .AddItem(_measureCheckBox)
        End With

        '全てのシートに対してHeaderLabelのコネクトを行う
        ConnectSheetAndHeaderLabel()


        ' ヘルプ
        _root.SetHelpTopic(Me, HelpTopicIDs.申請者等の概要)

        ' Only the 建設 and 変更建設 modes show the application date row; every other mode hides it.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            Dim distance As Int32
            _applicationDateLabel.Location = New Drawing.Point(_tabControl.Left + 5, _tabControl.Top)
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                _applicationDateLabel.Text = "変更建設評価申請年月日："
            End If
            ' The date field sits to the right of the label, past both margins, and 5 pixels
            ' higher so the two line up.
            _applicationDate.Location = New Drawing.Point(_applicationDateLabel.Right + _applicationDateLabel.Margin.Right + _applicationDate.Margin.Left, _applicationDateLabel.Top - 5)
            _applicationDateLabel.Visible = True
            _applicationDate.Visible = True


            ' The tab control moves down by the label height plus 10 and shrinks by the same
            ' amount, so its bottom edge stays put. For example, a label 12 high moves it down 22.
            distance = _applicationDateLabel.Height + 10
            _tabControl.Location = New Drawing.Point(_tabControl.Left, _tabControl.Top + distance)
            _tabControl.Size = New Drawing.Size(_tabControl.Width, _tabControl.Height - distance)
        Else
            _applicationDateLabel.Visible = False
            _applicationDate.Visible = False
        End If

        ' This runs after the tab removals and layout changes above, so it sees the final set of
        ' tabs.
        Me.InitializeOtherManagerAndContractorButtons()

        TabPageCount2 = _tabControl.TabPages.Count
        pt = _makeAttorneysPrecautionButton.Location
        Dim perDistance As Int32 = _tabControl.ItemSize.Width
        Dim sers As Int32
        ' The shift is one tab width per removed tab. For example, 2 tabs removed with an ItemSize
        ' width of 100 moves the button 200 pixels left, keeping it beside the remaining tabs.
        sers = perDistance * (tabPageCount - TabPageCount2)
        _makeAttorneysPrecautionButton.Location = New Drawing.Point(pt.X - sers, pt.Y)

    End Sub
#End Region

    ''' <summary>
    ''' Pairs each sheet with its header label through Tag, so code reading a sheet's Tag gets that
    ''' label; each Tag it sets is overwritten.
    ''' </summary>
    Private Sub ConnectSheetAndHeaderLabel()
        _applicant.Tag = _headerLabel1
        _agent.Tag = _headerLabel2
        _client.Tag = _headerLabel3
        _designer.Tag = _headerLabel4
        _manager.Tag = _headerLabel7
        _contractor.Tag = _headerLabel8
        _applicantsPart1.Tag = _headerLabelApplicantsPart1
        _applicantsPart2.Tag = _headerLabelApplicantsPart2
        _applicantsPart3.Tag = _headerLabelApplicantsPart3
        _applicantsPart4.Tag = _headerLabelApplicantsPart4
        _applicantsPart5.Tag = _headerLabelApplicantsPart5
        _clientsPart1.Tag = _headerLabelClientsPart1
        _clientsPart2.Tag = _headerLabelClientsPart2
        _clientsPart3.Tag = _headerLabelClientsPart3
        _clientsPart4.Tag = _headerLabelClientsPart4
        _clientsPart5.Tag = _headerLabelClientsPart5
        _designersPart1.Tag = _headerLabelDesignersPart1
        _designersPart2.Tag = _headerLabelDesignersPart2
        _designersPart3.Tag = _headerLabelDesignersPart3
        _designersPart4.Tag = _headerLabelDesignersPart4
        _designersPart5.Tag = _headerLabelDesignersPart5
        _managersPart1.Tag = _headerLabelManagersPart1
        _managersPart2.Tag = _headerLabelManagersPart2
        _managersPart3.Tag = _headerLabelManagersPart3
        _managersPart4.Tag = _headerLabelManagersPart4
        _managersPart5.Tag = _headerLabelManagersPart5
        _contractorPart1.Tag = _headerLabelContractorsPart1
        _contractorPart2.Tag = _headerLabelContractorsPart2
        _contractorPart3.Tag = _headerLabelContractorsPart3
        _contractorPart4.Tag = _headerLabelContractorsPart4
        _contractorPart5.Tag = _headerLabelContractorsPart5
    End Sub

End Class
End Namespace
