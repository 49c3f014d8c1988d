Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects

Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LongTermApplication
    Inherits LongTermWorkPageFormBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' StoreInputData reads the applicant 3 and 4 boxes through its applicants array, in the order
    ''' address 1, address 2, name 1, name 2, so that order fixes which document key each box is
    ''' written to.
    ''' </summary>
    Friend WithEvents _applicant4NameTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant4NameTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents _applicant4AddressTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant4AddressTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents _applicant3NameTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant3NameTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents _applicant3AddressTextbox1 As System.Windows.Forms.TextBox
    Friend WithEvents _applicant3AddressTextbox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel27 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This yes/no pair exists only on the _4 side. The _1 side has _1apartmentHouseCheckBox and
    ''' _1waterCementRatioCheckBox1 instead, so the two sides cannot be read with the same field
    ''' list.
    ''' </summary>
    Friend WithEvents _4apartmentManageCheckbox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The constructor pairs this box with _4apartmentManageCheckbox under one CheckGroupManager,
    ''' but StoreInputData writes only the state of _4apartmentManageCheckbox, so this box's own
    ''' state is never stored.
    ''' </summary>
    Friend WithEvents _4noApartmentManageCheckbox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The designer never sets this list, so it is Nothing until code assigns it, and any use
    ''' before that throws a NullReferenceException.
    ''' </summary>
    Private _checkManagers As List(Of CheckGroupManager)
    ''' <summary>
    ''' An Enum field starts at the underlying value 0, whether or not a member has that value, so
    ''' reading it before it is assigned gives 0 rather than a chosen application type.
    ''' </summary>
    Private _longTermApplianceType As Belsara.PrintDocumentObjects.LongTermApplianceTypes

    ''' <summary>
    ''' Runs only InitializeComponent, without the base arguments, display key, form setup,
    ''' check-group pairs or help topic that the other constructor sets up.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The base constructor runs first, and InitializeComponent must come before the setup calls
    ''' below, because they read controls such as _workAreaPanel and the header labels that only
    ''' exist after it.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Must be assigned before the next line, which uses it to look up the note text passed to
        ' InitializeLongTermForm.
        _displayItemKey = WorkPageKeys.長期_認定申請書
        ' The setup calls run in this order: form note and work area, then control design, then
        ' colours for the two header labels, and tab order last.
        InitializeLongTermForm(Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)
        InitializeLongTermColorSettings(New Control() {_displayItemHeaderLabel0, _displayItemHeaderLabel2}, Nothing)
        InitializeTabIndex(_workAreaPanel)

        '有と無の組（どちらか一方だけ）
        _checkManagers = New List(Of CheckGroupManager)
        ' Three pairs are built here, the special-confirmation pair for each side and the _4
        ' apartment-management pair, and each gets its own manager; the apply-law pairs are left
        ' out and are kept opposite by OnApplyLawCheckbox_CheckedChanged instead.
        For Each pair As CheckBox() In New CheckBox()() {New CheckBox() {_1specialConfiCheckbox, _1noSpecialConfiCheckbox}, _
                                                          New CheckBox() {_4specialConfiCheckbox, _4noSpecialConfiCheckbox}, _
                                                          New CheckBox() {_4apartmentManageCheckbox, _4noApartmentManageCheckbox}}
            Dim manager As New CheckGroupManager
            manager.AddItem(pair(0))
            manager.AddItem(pair(1))
            ' Each manager is stored in _checkManagers after its two boxes are added.
            _checkManagers.Add(manager)
        Next

        ' Registers the application help topic for this page with the root.
        root.SetHelpTopic(Me, HelpTopicIDs.認定申請書)
    End Sub

    ''' <summary>
    ''' RefreshTabPages comes last because it chooses the tab set from _longTermApplianceType after
    ''' the input and building data are loaded.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SetInputData()
        SetBuildingData()
        RefreshTabPages()
    End Sub

    ''' <summary>
    ''' Runs the base store first and then writes this page's inputs, using whichever form type is
    ''' selected at that moment.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
        StoreInputData()
    End Sub

    ''' <summary>
    ''' 選んだ様式のタブ（第一面・第二面・第四面）と共通のタブ（第一面別紙・委任状）を表示する
    ''' </summary>
    Private Sub RefreshTabPages()
        ' Clear only removes the pages from the tab control, and the TabPage objects stay in their
        ' fields, so the pages for either form type can be added back with their contents.
        With _mainTabControl.TabPages
            .Clear()
            ' Any value other than No1, including None, gets the form 4 pages, so one of the two
            ' three-page sets is always shown.
            If _longTermApplianceType = LongTermApplianceTypes.No1 Then
                .AddRange(New TabPage() {_sheetType1FirstSideTabPage, _sheetType1SecondSideTabPage, _sheetType1FourthSideTabPage})
            Else
                .AddRange(New TabPage() {_sheetType4FirstSideTabPage, _sheetType4SecondSideTabPage, _sheetType4FourthSideTabPage})
            End If
            ' The attachment page and the power-of-attorney page are added after the type pages
            ' for both types, so they always come last.
            .Add(_firstSideMultiTabPage)
            .Add(_powerOfAttorneyTabPage)
        End With
    End Sub

    '様式の切り替え：切り替え前の様式の入力を格納し、新しい様式に読み込む
    Private Sub OnLongTermApplianceTypeRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _longTermApplianceType1RadioButton.CheckedChanged, _longTermApplianceType4RadioButton.CheckedChanged
        ' The radio button being unchecked also raises CheckedChanged, so that call exits here and
        ' only one call per switch goes on; while the type is None the switch is ignored and
        ' nothing is stored or loaded.
        If Not DirectCast(sender, RadioButton).Checked OrElse _longTermApplianceType = LongTermApplianceTypes.None Then Exit Sub
        ' The fields are stored while _longTermApplianceType still names the old form, so the old
        ' side's entries are kept; reversing this and the next line would write the new side's
        ' fields over them.
        StoreInputData()
        ' The new type comes from which button raised the event, so any sender other than the form
        ' 1 button means No4.
        _longTermApplianceType = If(sender Is _longTermApplianceType1RadioButton, LongTermApplianceTypes.No1, LongTermApplianceTypes.No4)
        SetInputData(_longTermApplianceType)
        RefreshTabPages()
    End Sub

    '住宅の品質確保の促進等に関する法律第６条の２第５項の適用：有と無は常にどちらか一方。有なら第二面の概要は住宅性能評価書による
    Private Sub OnApplyLawCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _1applyLawChecbox.CheckedChanged, _1notApplyLawChecbox.CheckedChanged, _4applyLawChecbox.CheckedChanged, _4notApplyLawChecbox.CheckedChanged
        ' The side is known from the sender, so one handler serves both forms.
        Dim isNo1 As Boolean = (sender Is _1applyLawChecbox OrElse sender Is _1notApplyLawChecbox)
        Dim applyBox As CheckBox = If(isNo1, _1applyLawChecbox, _4applyLawChecbox)
        Dim notApplyBox As CheckBox = If(isNo1, _1notApplyLawChecbox, _4notApplyLawChecbox)
        ' Setting the partner box raises this handler again with the partner as sender, but it
        ' then assigns the value the first box already has, so no further change event follows and
        ' the pair settles as exact opposites.
        If sender Is applyBox Then notApplyBox.Checked = Not applyBox.Checked Else applyBox.Checked = Not notApplyBox.Checked
        Dim overviewLabel As Label = If(isNo1, _1longTermOverviewCommentLabel, _4longTermOverviewCommentLabel)
        ' The label text follows only the apply box, so after the line above it matches whichever
        ' box the user clicked.
        overviewLabel.Text = If(applyBox.Checked, "別添住宅性能評価書による", "別添設計内容説明書による")
    End Sub

    '入力欄に入ったら全体を選択する
    Private Sub OnTextbox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _
        _1applicantAddressTextbox1.Enter, _1applicantAddressTextbox2.Enter, _
        _1architecturalFundingPlanTextbox1.Enter, _1architecturalFundingPlanTextbox2.Enter, _1architecturalFundingPlanTextbox3.Enter, _
        _1fundingPlanForMaintenanceTextbox1.Enter, _1fundingPlanForMaintenanceTextbox2.Enter, _1fundingPlanForMaintenanceTextbox3.Enter, _
        _1maintenanceAfterConstructionTextbox1.Enter, _1maintenanceAfterConstructionTextbox2.Enter, _1maintenanceAfterConstructionTextbox3.Enter, _1maintenanceAfterConstructionTextbox4.Enter, _
        _4applicantAddressTextbox1.Enter, _4applicantAddressTextbox2.Enter, _
        _4architecturalFundingPlanTextbox1.Enter, _4architecturalFundingPlanTextbox2.Enter, _4architecturalFundingPlanTextbox3.Enter, _
        _4maintenanceAfterConstructionTextbox1.Enter, _4maintenanceAfterConstructionTextbox2.Enter, _4maintenanceAfterConstructionTextbox3.Enter, _
        _applicant2AddressTextbox1.Enter, _applicant2AddressTextbox2.Enter, _applicant2NameTextbox1.Enter, _applicant2NameTextbox2.Enter, _
        _applicant5AddressTextbox1.Enter, _applicant5AddressTextbox2.Enter, _applicant5NameTextbox1.Enter, _applicant5NameTextbox2.Enter, _
        _applicant6AddressTextbox1.Enter, _applicant6AddressTextbox2.Enter, _applicant6NameTextbox1.Enter, _applicant6NameTextbox2.Enter, _
        _poaAdressTextBox1.Enter, _poaAdressTextBox2.Enter, _poaNameTextBox1.Enter, _poaNameTextBox2.Enter, _
        _proxyAdressTextBox1.Enter, _proxyAdressTextBox2.Enter, _proxyCompanyTextbox1.Enter, _proxyCompanyTextbox2.Enter
        ' Selecting all on Enter lets typing replace the old text in these multi-line address,
        ' name and plan fields.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' 第二面・委任状の建築物の表示（申請者等の概要から）
    ''' </summary>
    Private Sub SetBuildingData()
        ' Counts the rooms that are valid units, enabled and selected for the 長期要否 evaluation
        ' item; for example three valid units with one disabled give 2.
        Dim targetAmount As Integer = 0
        For Each room As DiagramRoom In _document.DiagramRoot.Rooms
            If room.IsValidUnit AndAlso room.Enabled AndAlso room.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否).Selected Then targetAmount += 1
        Next
        With _document.ApplicationBuilding
            ' The four address parts are joined with no separator, and VB's & treats a Nothing
            ' part as an empty string.
            Dim address As String = .GetValue(DocumentApplicationBuildingKeys.地名都道府県) & .GetValue(DocumentApplicationBuildingKeys.地名市区郡) _
                                    & .GetValue(DocumentApplicationBuildingKeys.地名区町村) & .GetValue(DocumentApplicationBuildingKeys.地名番地)
            ' Both label sets are filled whatever the selected form type, so switching forms later
            ' shows the building data without filling it again; the label order in each array must
            ' match the indexes used below.
            For Each side As Label() In New Label()() {New Label() {_1adress, _1lotArea, _1constructionArea, _1totalArea, _1unitAmount, _1targetAmount, _1tatalHeight, _1caughtHeight, _1upperFloor, _1lowerFloor, _1structure, _1aPartOf}, _
                                                       New Label() {_4adress, _4lotArea, _4constructionArea, _4totalArea, _4unitAmount, _4targetAmount, _4tatalHeight, _4caughtHeight, _4upperFloor, _4lowerFloor, _4structure, _4aPartOf}}
                side(0).Text = address
                side(1).Text = .GetValue(DocumentApplicationBuildingKeys.敷地面積)
                side(2).Text = .GetValue(DocumentApplicationBuildingKeys.建築面積)
                side(3).Text = .GetValue(DocumentApplicationBuildingKeys.延べ面積)
                side(4).Text = .GetValue(DocumentApplicationBuildingKeys.建物全体)
                side(5).Text = targetAmount.ToString
                side(6).Text = .GetValue(DocumentApplicationBuildingKeys.最高の高さ)
                side(7).Text = .GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ)
                side(8).Text = .GetValue(DocumentApplicationBuildingKeys.地上)
                ' A document with no 地下 entry shows "0" lower floors instead of calling GetValue
                ' with a missing key.
                side(9).Text = If(.DataDictionary.ContainsKey(DocumentApplicationBuildingKeys.地下), .GetValue(DocumentApplicationBuildingKeys.地下), "0")
                ' The stored structure values are keys, so ConstructionDetailText turns them into
                ' display names.
                side(10).Text = ConstructionDetailText(.GetValue(DocumentApplicationBuildingKeys.構造))
                side(11).Text = ConstructionDetailText(.GetValue(DocumentApplicationBuildingKeys.一部))
            Next
            ' The power-of-attorney building address reuses the same joined address.
            _HAdress.Text = address
        End With
        _HName.Text = _document.Properties.SubjectName
    End Sub

    '構造の値（工法のキー）をその名前にする
    Private Function ConstructionDetailText(ByVal value As String) As String
        ' Text that is not numeric, including an empty string, or a number that is not a defined
        ' ConstructionDetailTypeKeys value gives an empty string; CInt rounds, so "2.6" is looked
        ' up as 3.
        If Not IsNumeric(value) OrElse Not [Enum].IsDefined(GetType(Belsara.FixedDataObjects.ConstructionDetailTypeKeys), CInt(value)) Then Return ""
        Return Belsara.FixedDataObjects.FixedDatas.ConstructionDetailTypes(CType(CInt(value), Belsara.FixedDataObjects.ConstructionDetailTypeKeys)).ToString
    End Function

    ''' <summary>
    ''' SetInputData の逆：選んでいる様式の入力欄と共通の入力欄をドキュメントへ格納する
    ''' </summary>
    Private Sub StoreInputData()
        ' Only No1 means form 1, so every other value, None included, stores the form 4 fields.
        Dim isNo1 As Boolean = (_longTermApplianceType = LongTermApplianceTypes.No1)
        With _document.LongTermApplication
            ' Records the chosen form as "1" or "4".
            .SetValue(DocumentLongTermApplicationKeys.認定申請書の様式, If(isNo1, "1", "4"))
            ' The "/" in the format is replaced by the current culture's date separator, and only
            ' the date part of the picker is kept.
            .SetValue(DocumentLongTermApplicationKeys.申請日, If(isNo1, _1scheduledApplicationDate, _4scheduledApplicationDate).Value.ToString("yyyy/MM/dd"))
            .SetValue(DocumentLongTermApplicationKeys.宛名, If(isNo1, _1destinationTextbox, _4destinationTextbox).Text)
            .SetValue(DocumentLongTermApplicationKeys.申請者住所1, If(isNo1, _1applicantAddressTextbox1, _4applicantAddressTextbox1).Text)
            .SetValue(DocumentLongTermApplicationKeys.申請者住所2, If(isNo1, _1applicantAddressTextbox2, _4applicantAddressTextbox2).Text)
            .SetValue(DocumentLongTermApplicationKeys.申請者会社名, If(isNo1, _1applicantNameTextbox, _4applicantNameTextbox).Text)
            .SetValue(DocumentLongTermApplicationKeys.申請者氏名, If(isNo1, _1nameTextbox, _4nameTextbox).Text)
            ' Boolean.ToString writes "True" or "False".
            .SetValue(DocumentLongTermApplicationKeys.確認の特例, If(isNo1, _1specialConfiCheckbox, _4specialConfiCheckbox).Checked.ToString)
            ' This flag and 適用除外 are written as "True" on every store, whatever the inputs.
            .SetValue(DocumentLongTermApplicationKeys.確認の特例済, "True")
            .SetValue(DocumentLongTermApplicationKeys.法律の適用, If(isNo1, _1applyLawChecbox, _4applyLawChecbox).Checked.ToString)
            .SetValue(DocumentLongTermApplicationKeys.適用除外, "True")
            .SetValue(DocumentLongTermApplicationKeys.建築後の維持保全1, If(isNo1, _1maintenanceAfterConstructionTextbox1, _4maintenanceAfterConstructionTextbox1).Text)
            .SetValue(DocumentLongTermApplicationKeys.建築後の維持保全2, If(isNo1, _1maintenanceAfterConstructionTextbox2, _4maintenanceAfterConstructionTextbox2).Text)
            .SetValue(DocumentLongTermApplicationKeys.建築後の維持保全3, If(isNo1, _1maintenanceAfterConstructionTextbox3, _4maintenanceAfterConstructionTextbox3).Text)
            .SetValue(DocumentLongTermApplicationKeys.建築資金計画1, If(isNo1, _1architecturalFundingPlanTextbox1, _4architecturalFundingPlanTextbox1).Text)
            .SetValue(DocumentLongTermApplicationKeys.建築資金計画2, If(isNo1, _1architecturalFundingPlanTextbox2, _4architecturalFundingPlanTextbox2).Text)
            .SetValue(DocumentLongTermApplicationKeys.建築資金計画3, If(isNo1, _1architecturalFundingPlanTextbox3, _4architecturalFundingPlanTextbox3).Text)
            .SetValue(DocumentLongTermApplicationKeys.工事の着手予定年月日, If(isNo1, _1constructionStartDate, _4constructionStartDate).Value.ToString("yyyy/MM/dd"))
            .SetValue(DocumentLongTermApplicationKeys.工事の完了予定年月日, If(isNo1, _1completionDate, _4completionDate).Value.ToString("yyyy/MM/dd"))
            ' Each form has its own extra fields, and this method writes only the selected form's
            ' extra keys, so the other form's keys keep whatever they held before.
            If isNo1 Then
                .SetValue(DocumentLongTermApplicationKeys.建築後の維持保全4, _1maintenanceAfterConstructionTextbox4.Text)
                .SetValue(DocumentLongTermApplicationKeys.維持保全資金計画1, _1fundingPlanForMaintenanceTextbox1.Text)
                .SetValue(DocumentLongTermApplicationKeys.維持保全資金計画2, _1fundingPlanForMaintenanceTextbox2.Text)
                .SetValue(DocumentLongTermApplicationKeys.維持保全資金計画3, _1fundingPlanForMaintenanceTextbox3.Text)
            Else
                .SetValue(DocumentLongTermApplicationKeys.マンションの管理の適正化, _4apartmentManageCheckbox.Checked.ToString)
                .SetValue(DocumentLongTermApplicationKeys.管理者等の決定の予定時期, _4AdminDecision.Text)
            End If

            '申請者2～6（キーは申請者ごとに10ずつ：住所1、住所2、氏名1、氏名2）
            Dim applicants As TextBox() = {_applicant2AddressTextbox1, _applicant2AddressTextbox2, _applicant2NameTextbox1, _applicant2NameTextbox2, _
                                           _applicant3AddressTextbox1, _applicant3AddressTextbox2, _applicant3NameTextbox1, _applicant3NameTextbox2, _
                                           _applicant4AddressTextbox1, _applicant4AddressTextbox2, _applicant4NameTextbox1, _applicant4NameTextbox2, _
                                           _applicant5AddressTextbox1, _applicant5AddressTextbox2, _applicant5NameTextbox1, _applicant5NameTextbox2, _
                                           _applicant6AddressTextbox1, _applicant6AddressTextbox2, _applicant6NameTextbox1, _applicant6NameTextbox2}
            For i As Integer = 0 To applicants.Length - 1
                ' Each applicant has a block of 10 keys starting at 申請者2住所1, and each block holds
                ' four boxes; for example i = 5 is applicant 3 (5 \ 4 = 1) and its second box (5
                ' Mod 4 = 1), giving key 申請者2住所1 + 11.
                .SetValue(CType(DocumentLongTermApplicationKeys.申請者2住所1 + (i \ 4) * 10 + (i Mod 4), DocumentLongTermApplicationKeys), applicants(i).Text)
            Next

            ' The proxy and power-of-attorney fields are shared by both forms, so they are stored
            ' whichever type is selected.
            .SetValue(DocumentLongTermApplicationKeys.委任先会社名1, _proxyCompanyTextbox1.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任先会社名2, _proxyCompanyTextbox2.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任先氏名, _proxyNameTextBox.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任先住所1, _proxyAdressTextBox1.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任先住所2, _proxyAdressTextBox2.Text)
            ' The power-of-attorney date is stored in the same yyyy/MM/dd format as the
            ' application dates.
            .SetValue(DocumentLongTermApplicationKeys.委任日, _poaDate.Value.ToString("yyyy/MM/dd"))
            .SetValue(DocumentLongTermApplicationKeys.委任元住所1, _poaAdressTextBox1.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任元住所2, _poaAdressTextBox2.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任元氏名1, _poaNameTextBox1.Text)
            .SetValue(DocumentLongTermApplicationKeys.委任元氏名2, _poaNameTextBox2.Text)
        End With
    End Sub

End Class
End Namespace
