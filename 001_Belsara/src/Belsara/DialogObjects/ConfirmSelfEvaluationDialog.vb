Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.BaseCollections

Namespace Belsara.DialogObjects
''' <summary>
''' Shows the building and unit self-evaluation lists in correction-history mode, each as a
''' borderless child form filling its own tab, and passes the dialog's radio-button choices to those
''' pages through three events. The constructor builds both pages and embeds them through ShowPage.
''' It then sets the initial order button from the document's room order type, and only after that
''' wires the events to the pages' handlers. Each tab's Tag holds its sheet, so the tab-change
''' handler can focus the sheet and switch the help topic, the order panel and the display-mode
''' panels. The window's size and position are read from the app configuration and saved back on
''' close.
''' </summary>
Public Class ConfirmSelfEvaluationDialog


    ''' <summary>
    ''' True when the unit-number order button is selected.
    ''' </summary>
    Public Event OrderChanged(ByVal isOrderTypeUnit As Boolean)

    ''' <summary>
    ''' The flag is True when the complete-check button of that tab's panel is selected, and False
    ''' when the data-code-refresh button is selected.
    ''' </summary>
    Public Event DisplayChangeUnit(ByVal isCompleteChecked As Boolean)
    Public Event DisplayChangeBuilding(ByVal isCompleteChecked As Boolean)


#Region "フィールド"
    ''' <summary>
    ''' The building page, whose _mainSheet is kept in _buildingSheet and stored as the building
    ''' tab's Tag.
    ''' </summary>
    Private _workPgaeBuilding As ZALLALOR.ConfirmResultSelfEvaluationBuilding

    Private _workPageUnit As ZALLALOR.ConfirmResultSelfEvaluationUnit


    Private _unitSheet As Sheet
    Private _buildingSheet As Sheet
#End Region

    Public Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)
        InitializeComponent()
        ' Size is applied before position, so the screen placement uses the configured size;
        ' FormClosed writes the final bounds back.
        Me.Size = Root.AppConfig.GetFormSize(Me)
        Root.AppConfig.SetFormPosInScreen(Me)

        ' 住棟・住戸の自己評価一覧を修正履歴モードで各タブに表示する
        _workPgaeBuilding = New ZALLALOR.ConfirmResultSelfEvaluationBuilding(root, ZALLALOR.WorkPageContainerKeys.結果確認)
        _workPgaeBuilding.ConfirmResultMode = ZALLALOR.ConfirmResultSelfEvaluationBuilding.ConfirmResultModeKeys.修正履歴
        _buildingSheet = _workPgaeBuilding._mainSheet
        ShowPage(_workPgaeBuilding, _buildingTabPage, _buildingSheet)
        _workPageUnit = New ZALLALOR.ConfirmResultSelfEvaluationUnit(root, ZALLALOR.WorkPageContainerKeys.結果確認)
        _workPageUnit.ConfirmResultMode = ZALLALOR.ConfirmResultSelfEvaluationUnit.ConfirmResultModeKeys.修正履歴
        _unitSheet = _workPageUnit._mainSheet
        ShowPage(_workPageUnit, _unitTabPage, _unitSheet)
        ' The type-order button is checked when the document's room order type is タイプ. This runs
        ' before AddHandler, so an OrderChanged raised by this assignment reaches no handler, and
        ' the unit page is not notified of the initial order here.
        _orderRadioButton2.Checked = (root.ActiveDocument.Properties.RoomOrderType = Belsara.DocumentObjects.RoomOrderTypeKeys.タイプ)
        AddHandler OrderChanged, AddressOf _workPageUnit.OnOrderChanged
        AddHandler DisplayChangeUnit, AddressOf _workPageUnit.OnDisplayChanged
        AddHandler DisplayChangeBuilding, AddressOf _workPgaeBuilding.OnDisplayChanged
    End Sub

    ''' <summary>
    ''' TopLevel must be False before Parent is set, because a top-level form cannot be placed
    ''' inside another control. The sheet goes into the tab's Tag for later focusing, and
    ''' RefreshPage fills the page before it is shown.
    ''' </summary>
    Private Sub ShowPage(ByVal page As ZALLALOR.WorkPageFormBase, ByVal tabPage As TabPage, ByVal sheet As Sheet)
        page.TopLevel = False
        page.Parent = tabPage
        page.FormBorderStyle = FormBorderStyle.None
        page.Dock = DockStyle.Fill
        tabPage.Tag = sheet
        page.RefreshPage()
        page.Show()
    End Sub

#Region "イベント"
    Private Sub _closeButton_Click(sender As System.Object, e As System.EventArgs) Handles _closeButton.Click
        Me.Close()
    End Sub

    Private Sub ConfirmSelfEvaluationDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The saved bounds are what GetFormSize and SetFormPosInScreen read the next time the
        ' dialog opens.
        Root.AppConfig.SetFormBounds(Me)
    End Sub

    Private Sub ConfirmSelfEvaluationDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A tab control raises no SelectedIndexChanged for its initial tab, so this call sets the
        ' help topic and panel state for tab 0.
        _mainTabControl_SelectedIndexChanged(_mainTabControl, New System.EventArgs())
    End Sub

    Private Sub _mainTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mainTabControl.SelectedIndexChanged
        If _mainTabControl.SelectedTab IsNot Nothing _
            AndAlso _mainTabControl.SelectedTab.Tag IsNot Nothing _
            AndAlso TypeOf _mainTabControl.SelectedTab.Tag Is Sheet Then

            Dim selectedSheet As Sheet = CType(_mainTabControl.SelectedTab.Tag, Sheet)

            ' The sheet is focused through its Control base, so keyboard input goes to the list on
            ' the newly selected tab.
            CType(selectedSheet, Control).Focus()
        End If

        ' Index 0 is the building tab and index 1 is the unit tab. Sort order can only be chosen
        ' on the unit tab.
        Select Case CType(sender, TabControl).SelectedIndex
            Case 0  '住棟
                Root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.変更内容確認用自己評価一覧表_住棟)
                _orderPanel.Enabled = False
                ' When the sub-last tables are empty, the display-mode panels keep their current
                ' visibility.
                If Not Root.ActiveDocument.IsEmptySubLastSelfEvaluationTables Then
                    _unit_MainSubSelectPanel.Visible = False
                    _buillding_MainSubSelectPanel.Visible = True
                End If

            Case 1  '住戸
                Root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.変更内容確認用自己評価一覧表_住戸)
                _orderPanel.Enabled = True
                If Not Root.ActiveDocument.IsEmptySubLastSelfEvaluationTables Then
                    _unit_MainSubSelectPanel.Visible = True
                    _buillding_MainSubSelectPanel.Visible = False
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Button 1 yields True and button 2 yields False; for example, selecting button 2 raises
    ''' OrderChanged(False) once.
    ''' </summary>
    Private Sub OnOrderRadioButton_CheckedChanged(sender As Object, e As System.EventArgs) Handles _orderRadioButton1.CheckedChanged, _orderRadioButton2.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            ' Switching buttons raises CheckedChanged twice, once for the button losing its check
            ' and once for the one gaining it. The Checked guard makes OrderChanged fire once, for
            ' the new choice.
            RaiseEvent OrderChanged(sender Is _orderRadioButton1)
        End If
    End Sub

    ''' <summary>
    ''' The same single-fire guard applies here, and the event reaches only the unit page's
    ''' OnDisplayChanged.
    ''' </summary>
    Private Sub Unit_OnDisplayButton_CheckefChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _unit_CheckCompreteButton.CheckedChanged, _unit_DataCodeRefreshButton.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            RaiseEvent DisplayChangeUnit(sender Is _unit_CheckCompreteButton)
        End If
    End Sub
    ''' <summary>
    ''' This is the building counterpart, and its event reaches only the building page's
    ''' OnDisplayChanged.
    ''' </summary>
    Private Sub Buillding_OnDisplayButton_CheckefChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _buillding_CheckCompleteButton.CheckedChanged, _buillding_DataCodeRefreshButton.CheckedChanged
        If CType(sender, RadioButton).Checked Then
            RaiseEvent DisplayChangeBuilding(sender Is _buillding_CheckCompleteButton)
        End If
    End Sub


#End Region


End Class
End Namespace
