' Base for building input forms shown inside the 住棟 work page container. The parameterised
' constructor makes sure that container exists and caches its form, leaving _initializing True. A
' derived form then calls InitializeBuildingForm with its title and scrolling panel; this wraps
' the panel in a base panel, hooks resizing and builds the input control list. The resize handler
' lays out the title, base panel and header underline labels, and does nothing until
' initialization has finished. Description panels are moved into and out of the container's
' DescriptionContainer in pairs.
Namespace ZALLALOR

Partial Public Class BuildingWorkPageFormBase

#Region "< メンバー >"

    Public Event ActiveGroupChanged(ByVal newGroup As Belsara.DocumentObjects.Group)

    Private Const _groupBoxWidth As Integer = 50

    '住棟入力フォームの場合、アクティブな棟にタイトル等を入れる
    Protected WithEvents _activeBuildingDocument As Belsara.DocumentObjects.SimpleDocumentBase = Nothing

    Protected _containerForm As BuildingContainer = Nothing
    Protected _titleLabel As Label = Nothing '住棟入力のタイトル用
    Private _registButton, _cancelButton, _removeButton As Button
    Protected _baseWorkAreaPanel As Panel = Nothing '住棟入力のタイトルとスクロールするパネルを内包するパネル
    Protected WithEvents _documentWorkAreaPanel As Panel = Nothing 'スクロールするパネル

    ''' <summary>
    ''' True from the parameterised constructor until InitializeBuildingForm runs; OnWorkArea_Resize
    ''' does nothing while it is set.
    ''' </summary>
    Private _initializing As Boolean = False
    Private _editMode As EditModeKeys = EditModeKeys.None
    Private _titleText As String = ""
    ''' <summary>
    ''' Set by InitializeBuildingForm so derived forms can tell whether it has run.
    ''' </summary>
    Private _initializeBuildingFormCalled As Boolean = False
    Private _eventFromContainerForm As Boolean = False

#End Region '< メンバー >

#Region "< メソッド >"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        _initializing = True

        InitializeComponent()

        ' The 住棟 container is added if missing so the indexer lookup just below, and later ones in
        ' Load and ContainerForm, can find it.
        If Not _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.住棟) Then
            _root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.住棟)
        End If

        _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm
    End Sub

    Protected Property InitializeBuildingFormCalled() As Boolean
        Get
            Return _initializeBuildingFormCalled
        End Get
        Set(ByVal value As Boolean)
            _initializeBuildingFormCalled = value
        End Set
    End Property
    Protected Property TitleText() As String
        Get
            Return _titleText
        End Get
        Set(ByVal value As String)
            _titleText = value
        End Set
    End Property
    Protected Property Initializing() As Boolean
        Get
            Return _initializing
        End Get
        Set(ByVal value As Boolean)
            _initializing = value
        End Set
    End Property
    ''' <summary>
    ''' Order matters: the base panel is created and added first, the given panel is then reparented
    ''' into it and docked to fill it, and only afterwards is the resize handler attached. The base
    ''' panel sits at (0,0) and is only sized by OnWorkArea_Resize.
    ''' </summary>
    Protected Overridable Sub InitializeBuildingForm(ByVal titleText As String, ByVal workAreaPanel As Panel)

        _initializeBuildingFormCalled = True
        _initializing = False
        _titleText = titleText


        _baseWorkAreaPanel = New Panel
        With _baseWorkAreaPanel
            .BorderStyle = BorderStyle.None
            .Location = New Point(0, 0)
            .Visible = True
        End With
        Me.Controls.Add(_baseWorkAreaPanel)

        ' Assigning Parent takes the panel out of its previous parent and places it inside the
        ' base panel.
        workAreaPanel.Parent = _baseWorkAreaPanel
        workAreaPanel.Dock = DockStyle.Fill
        _documentWorkAreaPanel = workAreaPanel
        AddHandler _baseWorkAreaPanel.MouseEnter, AddressOf WorkAreaMouseEnterEvent
        AddHandler Me.Resize, AddressOf OnWorkArea_Resize
        '入力フォームのリストの作成
        Me.InitializeInputControlsList(_documentWorkAreaPanel)
    End Sub

    ''' <summary>
    ''' Moves focus to whichever panel the mouse enters.
    ''' </summary>
    Protected Overridable Sub WorkAreaMouseEnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Panel).Focus()
    End Sub

    Public ReadOnly Property BaseWorkArea() As Panel
        Get
            Return _baseWorkAreaPanel
        End Get
    End Property

    Public Property DocumentWorkArea() As Panel
        Get
            Return _documentWorkAreaPanel
        End Get
        Set(ByVal value As Panel)
            _documentWorkAreaPanel = value
        End Set
    End Property

    Public Overrides Sub ResetScroll()
        MyBase.ResetScroll()

        If _documentWorkAreaPanel IsNot Nothing Then
            ' Turning AutoScroll off and back on makes the panel recompute its scroll area; panels
            ' without AutoScroll are left alone.
            If _documentWorkAreaPanel.AutoScroll Then
                _documentWorkAreaPanel.AutoScroll = False
                _documentWorkAreaPanel.AutoScroll = True
            End If
        End If
    End Sub
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()
        ResetScroll()
    End Sub
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SaveControlValues runs after the base refresh and before the scroll reset.
        SaveControlValues()
        ResetScroll()
    End Sub
    Public Overrides Sub StorePage()
        MyBase.StorePage()
    End Sub

    Public Property ActiveBuildingDocument() As Belsara.DocumentObjects.SimpleDocumentBase
        Get
            Return _activeBuildingDocument
        End Get
        Set(ByVal value As Belsara.DocumentObjects.SimpleDocumentBase)
            _activeBuildingDocument = value
        End Set
    End Property
    Public ReadOnly Property ContainerForm() As BuildingContainer
        Get
            ' Lazily looks the form up again if it was not cached; this needs the 住棟 container to
            ' exist, which the parameterised constructor ensures.
            If _containerForm Is Nothing Then
                _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm
            End If
            Return _containerForm
        End Get
    End Property
    ''' <summary>
    ''' Does nothing if the control is already inside DescriptionContainer. Otherwise the container
    ''' takes the control's height and is moved to the bottom of Panel1, e.g. Panel1 client height
    ''' 400 and control height 120 put it at top 280.
    ''' </summary>
    Protected Overridable Sub ConnectDescription(ByVal container As Control)
        If container.Parent IsNot ContainerForm.DescriptionContainer Then
            container.Parent = ContainerForm.DescriptionContainer
            ContainerForm.DescriptionContainer.Height = container.Height
            ContainerForm.DescriptionContainer.Location = New Point(ContainerForm.DescriptionContainer.Left, ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - ContainerForm.DescriptionContainer.Height)
            container.Dock = DockStyle.Fill
            container.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Reverses ConnectDescription: the control is hidden, undocked and given back to this form.
    ''' </summary>
    Protected Overridable Sub ReleaseDescription(ByVal container As Control)
        container.Visible = False
        container.Dock = DockStyle.None
        container.Parent = Me
    End Sub

    Protected ReadOnly Property RemoveButton() As Button
        Get
            Return _removeButton
        End Get
    End Property
    Protected ReadOnly Property RegistButton() As Button
        Get
            Return _registButton
        End Get
    End Property
    Protected ReadOnly Property Cancel_Button() As Button
        Get
            Return _cancelButton
        End Get
    End Property

    Public ReadOnly Property WorkArea() As Panel
        Get
            Return _baseWorkAreaPanel
        End Get
    End Property
    Protected Overridable Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The base version only returns early when no building document is active and otherwise
        ' does nothing; derived forms supply the actual behaviour.
        If _activeBuildingDocument Is Nothing Then
            Exit Sub
        End If

    End Sub
    Protected Overridable Sub RemoveButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Protected Overridable Sub CancelButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Confirmation is asked only when the page has edits; any answer but Yes leaves the page
        ' unchanged, otherwise the page is reset and SaveControlValues runs.
        If IsEdited() Then
            If System.Windows.Forms.MessageBox.Show("設計内容を編集前の状態に戻します。" & Chr(13) & Chr(10) & "よろしいですか?", System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ResetPage()
        SaveControlValues()
    End Sub


    Private Sub OnWorkArea_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If _initializing = True Then
            Exit Sub
        End If

        ' The title label spans the full client width.
        If _titleLabel IsNot Nothing Then
            _titleLabel.Width = Me.ClientSize.Width
        End If
        If _baseWorkAreaPanel IsNot Nothing Then
            If _cancelButton IsNot Nothing Then
                ' With a cancel button, the base panel ends one ControlMargin above the button;
                ' without one, it fills the remaining client height below its top.
                _baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, _cancelButton.Top - _baseWorkAreaPanel.Top - ZALLALORConstants.ControlMargin)
            Else
                _baseWorkAreaPanel.Size = New Size(Me.ClientSize.Width, Me.ClientSize.Height - _baseWorkAreaPanel.Top)
            End If


            'ヘッダの下線の幅の調整
            Dim targetName As String
            ' Every Label in the work area whose name starts with this prefix is stretched
            ' symmetrically. For example, a base client width of 600 and Left 10 give width 580,
            ' or 567 when the vertical scroll bar is visible.
            targetName = "_headerUnderLineLabel"
            Dim childControls As Control() = GetAllControls(_documentWorkAreaPanel)
            Dim i As Integer
            Dim child As Control
            For Each child In childControls
                ' The length check keeps Substring from throwing on names shorter than the prefix.
                If TypeOf child Is Label AndAlso child.Name.Length >= targetName.Length Then
                    If child.Name.Substring(0, targetName.Length) = targetName Then
                        Dim _headerUnderLineLabel = CType(child, Label)
                        i = _baseWorkAreaPanel.ClientSize.Width - (child.Left * 2)
                        If _documentWorkAreaPanel.VerticalScroll.Visible Then
                            i -= 13
                        End If
                        _headerUnderLineLabel.Size = New Size(i, child.Height)
                    End If
                End If
            Next
        End If
    End Sub

#End Region 'メソッド

End Class
End Namespace
