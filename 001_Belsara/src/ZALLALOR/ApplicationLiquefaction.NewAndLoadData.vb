' Builds and fills the liquefaction work page. The constructor lays out the header labels and
' group boxes and adds a container under the 地盤の液状化 key to the active document when it is missing.
' It then hooks the container form's BeforeMenuButtonClick event and prepares the control helper
' lists. LoadData copies stored values from _document.ApplicationLiquefaction into the controls:
' GetIntValue results are matched against FormStateType to pick one radio button per group,
' GetBoolValue feeds check boxes and GetValue feeds text boxes. LoadData ends by passing each
' top-level group box to SetEnables, after every value has been set.
Imports Belsara.DocumentObjects
Imports Belsara.CommonDataObjects


Namespace ZALLALOR
Partial Public Class ApplicationLiquefaction
    Inherits WorkPageFormBase

#Region "CheckBoxGroup"
#End Region
    ''' <summary>
    ''' Wires the page to the shared liquefaction container of the active document, so root must
    ''' already hold an ActiveDocument with a WorkPages collection when this runs.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' Must run before any layout code below, because the header labels, the work-area panel
        ' and its group boxes exist only once InitializeComponent has created them.
        Me.InitializeComponent()

        ' The item header label is docked to the top. The four header labels are anchored left,
        ' top and right, so they stretch with the page width while keeping their height.
        Me._displayItemHeaderLabel1.Dock = DockStyle.Top
        Me._headerLabel1.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me._headerLabel2.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me._headerLabel3.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Me._headerLabel4.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

        Dim ctrl As Control
        Dim GBox As GroupBox
        ' Only direct children of _workAreaPanel are visited, so a group box nested inside another
        ' container keeps its designer anchoring.
        For Each ctrl In Me._workAreaPanel.Controls
            If TypeOf ctrl Is GroupBox Then
                GBox = CType(ctrl, GroupBox)
                GBox.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            End If
        Next ctrl
        ' Filling is set after the group boxes are anchored, so the panel's resize carries each
        ' anchored group box's width along.
        Me._workAreaPanel.Dock = DockStyle.Fill

        ' Applies the shared design settings to the whole form, starting from Me, before any
        ' control lists are built from it.
        Me.InitializeControlDesignSettings(Me)

        ' The container entry is added only when the key is absent, so constructing a second page
        ' for the same document reuses the existing container.
        If Not Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Contains(WorkPageContainerKeys.地盤の液状化) Then
            Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Add(WorkPageContainerKeys.地盤の液状化)
            ' A form is created only for an entry added just now and only when that entry has no
            ' ContainerForm yet.
            If Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.地盤の液状化).ContainerForm Is Nothing Then
                Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.地盤の液状化).NewForm()
            End If
        End If

        ' The cast to ApplicationLiquefactionContainer requires the container stored under this
        ' key to hold a form of that type; any other form type makes CType throw an
        ' InvalidCastException.
        Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.地盤の液状化).ContainerForm, ApplicationLiquefactionContainer)

        ' The page listens on the container's event, so clicks on the container's menu buttons
        ' reach OnContainerBeforeMenuButtonClick before the button's own action.
        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf Me.OnContainerBeforeMenuButtonClick

        ' Registers this form with the root under the liquefaction help topic ID.
        _root.SetHelpTopic(Me, HelpTopicIDs.地盤の液状化に関する情報提供)

        ' The helper lists are built in this order after the container is found.
        ' MakeRadioButtonList scans the same _workAreaPanel whose group boxes were anchored above.
        Me.SetCheckBoxManagers()
        Me.MakeRadioButtonList(Me._workAreaPanel)
        Me.HideMaterialsCheckBoxes()
        Me.MakeTextBoxList()
        Me.InitializeTextBoxes()
        Me.SetTextBoxRightButton()

        ' Defaults are written only when AboutLiquefaction has no entries, so data that already
        ' exists is never replaced when another page is constructed.
        If _root.CommonData.AboutLiquefaction.Count = 0 Then
            _root.CommonData.AboutLiquefaction.SetDefaultData()
        End If
    End Sub
    ''' <summary>
    ''' Copies the liquefaction section of _document into the controls. Each Select maps the stored
    ''' integer to one radio button, and a value matching no case leaves that group's radio buttons
    ''' untouched.
    ''' </summary>
    Private Sub LoadData()
        Dim liDocument As DocumentApplicationLiquefaction = _document.ApplicationLiquefaction

        ' With an empty dictionary every control keeps the state set during construction, but the
        ' SetEnables loop at the end still runs.
        If liDocument.DataDictionary.Count > 0 Then
            ' Example: a stored value equal to FormStateType.NoneIsStated checks only
            ' _mapNoneRadioButton. Because radio buttons in one container are mutually exclusive,
            ' the other two become unchecked.
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_情報)
                Case FormStateType.TheIsStated
                    _mapThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    _mapNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    _mapUnKnownRadioButton.Checked = True
            End Select
            Me._liquefyInformationTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_表記事項)
            Me._mapRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_備考出典)

            '広域_液状化履歴_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_情報)
                Case FormStateType.TheIsStated
                    Me._historyThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._historyNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._historyUnKnownRadioButton.Checked = True
            End Select
            '広域_液状化履歴_履歴あり
            Me._haveHistoryCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴あり)
            '広域_液状化履歴_履歴なし
            Me._notHaveHistoryCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴なし)
            '広域_液状化履歴_備考出典
            Me._histroryRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_備考出典)

            '広域_地形分類_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.広域_地形分類_情報)
                Case FormStateType.TheIsStated
                    Me._landClassThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._landClassNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._landClassUnKnownRadioButton.Checked = True
            End Select
            '広域_地形分類_地形名称
            Me._landClassNameTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_地形名称)
            '広域_地形分類_備考出典
            Me._landClassRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_備考出典)

            '広域_土地利用_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.広域_土地利用_情報)
                Case FormStateType.TheIsStated
                    Me._otherHistThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._otherHistNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._otherHistUnKnownRadioButton.Checked = True
            End Select

            '広域_土地利用_旧利用_水田 - その他
            If liDocument.DataDictionary.ContainsKey(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用) Then
                ' Example: a stored code 3 checks only _seaCheckBox and leaves the other three
                ' check boxes as they were. A code outside 1 to 4 checks none of them.
                Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用)
                    Case 1 '水田
                        Me._paddyCheckBox.Checked = True
                    Case 2 '池沼河川
                        Me._pondOrRiverCheckBox.Checked = True
                    Case 3 '海
                        Me._seaCheckBox.Checked = True
                    Case 4 'その他
                        Me._otherHistoryCheckBox.Checked = True
                End Select
                ' In the single-key layout, the other-content text is loaded whatever the code is,
                ' not only when code 4 is stored.
                Me._otherHistoryTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容)
            Else
                ' In the per-box layout, each check box is assigned directly, so a false value
                ' clears a box that was checked before.
                Me._paddyCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_水田)
                Me._pondOrRiverCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_池沼)
                Me._seaCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_海)
                Me._otherHistoryCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_その他)
                ' In this layout the other-content text is filled only when the other check box
                ' was just loaded as checked; otherwise the text box keeps its current text.
                If Me._otherHistoryCheckBox.Checked = True Then
                    Me._otherHistoryTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容)
                End If
            End If
            '広域_土地利用_備考出典
            Me._otherHistoryRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_備考出典)

            '個別_地盤調査_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_情報)
                Case FormStateType.TheIsStated
                    Me._groundExpThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._groundExpNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._groundExpUnKnownRadioButton.Checked = True
            End Select
            '個別_地盤調査_調査方法
            Me._groundExpMethodTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査方法)
            '個別_地盤調査_調査仕様
            Me._groundExpSpecTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査仕様)
            '個別_地盤調査_試料あり
            Me._sampleThereCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料あり)
            '個別_地盤調査_試料なし
            Me._sampleNoneCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料なし)
            '個別_地盤調査_備考
            Me._groundExpRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_備考)

            '個別_地下水位_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地下水位_情報)
                Case FormStateType.TheIsStated
                    Me._waterLevelThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._waterLevelNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._waterLevelUnKnownRadioButton.Checked = True
            End Select
            '個別_地下水位_地下水位
            Me._waterLevelTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_地下水位)
            '個別_地下水位_測定方法
            Me._waterLevelMesMethodTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_測定方法)
            '個別_地下水位_備考
            Me._waterLevelRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_備考)

            '個別_地盤調査指標_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_情報)
                ' Only the there and none states are handled for this group, so a stored UnKnown
                ' value changes neither radio button.
                Case FormStateType.TheIsStated
                    Me._liquefyIndexThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._liquefyIndexNoneRadioButton.Checked = True
            End Select
            '個別_地盤調査指標_指標備考
            Me._liquefyIndexTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_指標備考)

            '個別_宅地造成_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_情報)
                Case FormStateType.TheIsStated
                    Me._residentialLotsThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._residentialLotsNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._residentialLotsUnKnownRadioButton.Checked = True
            End Select
            '個別_宅地造成_図面あり
            Me._sitePreparationThereCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面あり)
            '個別_宅地造成_図面なし
            Me._sitePreparationNoneCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面なし)
            '個別_宅地造成_備考
            Me._residentialLotsRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_備考)

            '個別_地盤工事_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_情報)
                Case FormStateType.TheIsStated
                    Me._relatedWorksThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._relatedWorksNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._relatedWorksUnKnownRadioButton.Checked = True
            End Select
            '個別_地盤工事_工法分類
            Me._relatedWorksPlanTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法分類)
            '個別_地盤工事_工法名称
            Me._relatedWorksNameTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法名称)
            '個別_地盤工事_施工時期
            Me._relatedWorksTimeTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_施工時期)
            '個別_地盤工事_工事内容
            Me._relatedWorksContentsTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工事内容)
            '個別_地盤工事_報告書あり
            Me._relatedWorksReportThereCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書あり)
            '個別_地盤工事_報告書なし
            Me._relatedWorksReportNoneCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書なし)
            '個別_地盤工事_備考
            Me._relatedWorksRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_備考)

            '個別_その他工事_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.個別_その他工事_情報)
                Case FormStateType.TheIsStated
                    Me._otherWorksThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._otherWorksNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._otherWorksUnKnownRadioButton.Checked = True
            End Select
            '個別_その他工事_工法分類
            Me._otherWorksPlanTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法分類)
            '個別_その他工事_工法名称
            Me._otherWorksNameTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法名称)
            '個別_その他工事_施工時期
            Me._otherWorksTimeTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_施工時期)
            '個別_その他工事_工事内容
            Me._otherWorksContentsTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工事内容)
            '個別_その他工事_報告書あり
            Me._otherWorksReportThereCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書あり)
            '個別_その他工事_報告書なし
            Me._otherWorksreportNoneCheckBox.Checked = liDocument.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書なし)
            '個別_その他工事_備考
            Me._otherWorksRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_備考)

            '基礎工事_情報
            Select Case liDocument.GetIntValue(DocumentApplicationLiquefactionKeys.基礎工事_情報)
                Case FormStateType.TheIsStated
                    Me._baseWorksThereRadioButton.Checked = True
                Case FormStateType.NoneIsStated
                    Me._baseWorksNoneRadioButton.Checked = True
                Case FormStateType.UnKnown
                    Me._baseWorksUnKnownRadioButton.Checked = True
            End Select
            '基礎工事_工法分類
            Me._baseWorksPlanTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法分類)
            '基礎工事_工法名称
            Me._baseWorksNameTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法名称)
            '基礎工事_施工時期
            Me._baseWorksTimeTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_施工時期)
            '基礎工事_工事内容
            Me._baseWorksContentsTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工事内容)
            '基礎工事_備考
            Me._baseWorksRemarksTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_備考)

            ' The overall memo is the last value read inside the non-empty branch.
            Me._globalMemoTextBox.Text = liDocument.GetValue(DocumentApplicationLiquefactionKeys.全体_備考)
        End If

        ' Runs whether or not any data was loaded, once every value has been set. Each top-level
        ' group box of the work area is passed to SetEnables, while group boxes nested deeper are
        ' not passed here.
        Dim ctrl As Control
        For Each ctrl In Me._workAreaPanel.Controls
            If TypeOf ctrl Is GroupBox Then
                Me.SetEnables(CType(ctrl, GroupBox))
            End If
        Next
    End Sub
End Class
End Namespace
