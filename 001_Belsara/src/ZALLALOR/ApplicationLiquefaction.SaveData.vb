' Gathers the liquefaction-application page's input into its document object and keeps each group
' box's detail inputs enabled only while its "There" option is chosen. SaveData clears the
' document, then writes a status code of 1, 2, 3 or -1 per section and the detail values only
' under 1. MakeRadioButtonList attaches one handler to every radio button, so any selection change
' reaches SetEnables for the button's parent group box. StorePage and RefreshPage are the entry
' points that run the base behaviour first and then save or load.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class ApplicationLiquefaction
    Inherits WorkPageFormBase

#Region "変数定義"

#End Region

#Region "コンポーネントの設定関連処理"

    ''' <summary>
    ''' Builds a fresh CheckGroupManager per section and gives each exactly two check boxes, a
    ''' "There" box and a "None" box, in that order. Every call replaces the previous manager
    ''' instances held in these fields.
    ''' </summary>
    Private Sub SetCheckBoxManagers()
        _mapRemarkCGM = New CheckGroupManager()
        _mapRemarkCGM.AddItem(_mapMaterialsThereCheckBox)
        _mapRemarkCGM.AddItem(_mapMaterialsNoneCheckBox)
        _historyCGM = New CheckGroupManager()
        _historyCGM.AddItem(_haveHistoryCheckBox)
        _historyCGM.AddItem(_notHaveHistoryCheckBox)
        _historyRemarkCGM = New CheckGroupManager()
        _historyRemarkCGM.AddItem(_historyMaterialsThereCheckBox)
        _historyRemarkCGM.AddItem(_historyMaterialsNoneCheckBox)
        _landClassRemarkCGM = New CheckGroupManager()
        _landClassRemarkCGM.AddItem(_landClassMaterialsThereCheckBox)
        _landClassRemarkCGM.AddItem(_landClassMaterialsNoneCheckBox)
        _beforUseRemarkCGM = New CheckGroupManager()
        _beforUseRemarkCGM.AddItem(_otherHistoryMaterialsThereCheckBox)
        _beforUseRemarkCGM.AddItem(_otherHistoryMaterialsNoneCheckBox)
        _groundExpSampleCGM = New CheckGroupManager()
        _groundExpSampleCGM.AddItem(_sampleThereCheckBox)
        _groundExpSampleCGM.AddItem(_sampleNoneCheckBox)
        _groundExpMaterialCGM = New CheckGroupManager()
        _groundExpMaterialCGM.AddItem(_groundExpMaterialThereCheckBox)
        _groundExpMaterialCGM.AddItem(_groundExpMaterialNoneCheckBox)
        _waterLevelMaterialCGM = New CheckGroupManager()
        _waterLevelMaterialCGM.AddItem(_waterLevelMaterialThereCheckBox)
        _waterLevelMaterialCGM.AddItem(_waterLevelMaterialNoneCheckBox)
        _liquefyIndexMaterialMaterialCGM = New CheckGroupManager()
        _liquefyIndexMaterialMaterialCGM.AddItem(_liquefyIndexMaterialThereCheckBox)
        _liquefyIndexMaterialMaterialCGM.AddItem(_liquefyIndexMaterialNoneCheckBox)
        _residentialLotsSiteCGM = New CheckGroupManager()
        _residentialLotsSiteCGM.AddItem(_sitePreparationThereCheckBox)
        _residentialLotsSiteCGM.AddItem(_sitePreparationNoneCheckBox)
        _residentialLotsMaterialCGM = New CheckGroupManager()
        _residentialLotsMaterialCGM.AddItem(_residentialLotsMaterialThereCheckBox)
        _residentialLotsMaterialCGM.AddItem(_residentialLotsMaterialNoneCheckBox)
        _relatedWorksReportCGM = New CheckGroupManager()
        _relatedWorksReportCGM.AddItem(_relatedWorksReportThereCheckBox)
        _relatedWorksReportCGM.AddItem(_relatedWorksReportNoneCheckBox)
        _relatedWorksMaterialCGM = New CheckGroupManager()
        _relatedWorksMaterialCGM.AddItem(_relatedWorksMaterialThereCheckBox)
        _relatedWorksMaterialCGM.AddItem(_relatedWorksMaterialNoneCheckBox)
        _otherWorksReportCGM = New CheckGroupManager()
        _otherWorksReportCGM.AddItem(_otherWorksReportThereCheckBox)
        _otherWorksReportCGM.AddItem(_otherWorksreportNoneCheckBox)
        _otherWorksMaterialCGM = New CheckGroupManager()
        _otherWorksMaterialCGM.AddItem(_otherWorksMaterialThereCheckBox)
        _otherWorksMaterialCGM.AddItem(_otherWorksMaterialNoneCheckBox)
        _baseWorksMaterialCGM = New CheckGroupManager()
        _baseWorksMaterialCGM.AddItem(_baseWorksMaterialThereCheckBox)
        _baseWorksMaterialCGM.AddItem(_baseWorksMaterialNoneCheckBox)
    End Sub

#End Region

#Region "コンポーネントデータ設定関連処理"

#End Region

#Region "データベース処理"

#End Region

#Region "保存"

#Region "データ取得・設定処理"

    ''' <summary>
    ''' Rebuilds the stored state entirely from the current controls. Each section's Select Case
    ''' True takes the first radio button that is checked, so a section never gets two status codes.
    ''' When no radio button is checked, Case Else stores -1.
    ''' </summary>
    Private Sub SaveData()
        Dim doc As DocumentApplicationLiquefaction = _document.ApplicationLiquefaction
        ' Clearing first matters because detail keys are written only under a "There" status.
        ' Without it, text saved under an earlier "There" choice would survive after the user
        ' switches that section to None or Unknown.
        doc.Clear()

        Select Case True
            Case _mapThereRadioButton.Checked
                ' Status codes are stored as strings: 1 for there, 2 for none, 3 for unknown; for
                ' example, choosing None stores "2" and nothing else for this section.
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_表記事項, _liquefyInformationTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_備考出典, _mapRemarksTextBox.Text)
            Case _mapNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_有無, (2).ToString())
            Case _mapUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_有無, (-1).ToString())
        End Select

        Select Case True
            Case _historyThereRadioButton.Checked
                ' The status key here is not a named enum member; it comes from converting
                ' _grobalMemoBytes to DocumentApplicationLiquefactionKeys, so the key written
                ' depends on that field's value at save time.
                doc.SetValue(CType(_grobalMemoBytes, DocumentApplicationLiquefactionKeys), (1).ToString())
                ' Boolean.ToString writes "True" or "False", so both boxes of the pair are always
                ' recorded when the history section is "There".
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴あり, _haveHistoryCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴なし, _notHaveHistoryCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_備考出典, _histroryRemarksTextBox.Text)
            Case _historyNoneRadioButton.Checked
                doc.SetValue(CType(_grobalMemoBytes, DocumentApplicationLiquefactionKeys), (2).ToString())
            Case _historyUnKnownRadioButton.Checked
                doc.SetValue(CType(_grobalMemoBytes, DocumentApplicationLiquefactionKeys), (3).ToString())
            Case Else
                doc.SetValue(CType(_grobalMemoBytes, DocumentApplicationLiquefactionKeys), (-1).ToString())
        End Select

        Select Case True
            Case _landClassThereRadioButton.Checked
                ' Like the history section, the key is the value of _indexBytes converted to the
                ' key enum; the detail keys below are ordinary named members.
                doc.SetValue(CType(_indexBytes, DocumentApplicationLiquefactionKeys), (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_地形名称, _landClassNameTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_備考出典, _landClassRemarksTextBox.Text)
            Case _landClassNoneRadioButton.Checked
                doc.SetValue(CType(_indexBytes, DocumentApplicationLiquefactionKeys), (2).ToString())
            Case _landClassUnKnownRadioButton.Checked
                doc.SetValue(CType(_indexBytes, DocumentApplicationLiquefactionKeys), (3).ToString())
            Case Else
                doc.SetValue(CType(_indexBytes, DocumentApplicationLiquefactionKeys), (-1).ToString())
        End Select

        Select Case True
            Case _otherHistThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_有無, (1).ToString())
                ' Unlike the other sections' check boxes, the former-use flags are written only
                ' when checked and only as "True". Because of the earlier Clear, an unchecked use
                ' has no key at all rather than "False".
                If _paddyCheckBox.Checked Then
                    doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_水田, "True")
                End If
                If _pondOrRiverCheckBox.Checked Then
                    doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_池沼, "True")
                End If
                If _seaCheckBox.Checked Then
                    doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_海, "True")
                End If
                If _otherHistoryCheckBox.Checked Then
                    doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_その他, "True")
                    ' The free-text description of another former use is saved only while its
                    ' check box is ticked; if the box is unticked, any text left in the box is
                    ' discarded.
                    doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容, _otherHistoryTextBox.Text)
                End If
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_備考出典, _otherHistoryRemarksTextBox.Text)
            Case _otherHistNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_有無, (2).ToString())
            Case _otherHistUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_有無, (-1).ToString())
        End Select

        Select Case True
            Case _groundExpThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査方法, _groundExpMethodTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査仕様, _groundExpSpecTextBox.Text)
                ' The sample there and none boxes are saved as separate "True"/"False" strings
                ' rather than one combined value.
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料あり, _sampleThereCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料なし, _sampleNoneCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_備考, _groundExpRemarksTextBox.Text)
            Case _groundExpNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_有無, (2).ToString())
            Case _groundExpUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_有無, (-1).ToString())
        End Select

        Select Case True
            Case _waterLevelThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_地下水位, _waterLevelTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_測定方法, _waterLevelMesMethodTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_備考, _waterLevelRemarksTextBox.Text)
            Case _waterLevelNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_有無, (2).ToString())
            Case _waterLevelUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_有無, (-1).ToString())
        End Select

        ' This section has no Unknown radio button, so its status is only 1, 2 or -1, never 3.
        Select Case True
            Case _liquefyIndexThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_指標備考, _liquefyIndexTextBox.Text)
            Case _liquefyIndexNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_有無, (2).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_有無, (-1).ToString())
        End Select

        Select Case True
            Case _residentialLotsThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_造成あり, _sitePreparationThereCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_造成なし, _sitePreparationNoneCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_備考, _residentialLotsRemarksTextBox.Text)
            Case _residentialLotsNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_有無, (2).ToString())
            Case _residentialLotsUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_有無, (-1).ToString())
        End Select

        ' The related-works and other-works sections follow the same pattern: four text fields, a
        ' report there/none pair, and a remark.
        Select Case True
            Case _relatedWorksThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法分類, _relatedWorksPlanTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法名称, _relatedWorksNameTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_施工時期, _relatedWorksTimeTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工事内容, _relatedWorksContentsTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書あり, _relatedWorksReportThereCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書なし, _relatedWorksReportNoneCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_備考, _relatedWorksRemarksTextBox.Text)
            Case _relatedWorksNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_有無, (2).ToString())
            Case _relatedWorksUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_有無, (-1).ToString())
        End Select

        Select Case True
            Case _otherWorksThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法分類, _otherWorksPlanTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法名称, _otherWorksNameTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_施工時期, _otherWorksTimeTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工事内容, _otherWorksContentsTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書あり, _otherWorksReportThereCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書なし, _otherWorksreportNoneCheckBox.Checked.ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_備考, _otherWorksRemarksTextBox.Text)
            Case _otherWorksNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_有無, (2).ToString())
            Case _otherWorksUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_有無, (-1).ToString())
        End Select

        ' The foundation-works section has no report pair; only its five text fields are stored
        ' under "There".
        Select Case True
            Case _baseWorksThereRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_有無, (1).ToString())
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法分類, _baseWorksPlanTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法名称, _baseWorksNameTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_施工時期, _baseWorksTimeTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_工事内容, _baseWorksContentsTextBox.Text)
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_備考, _baseWorksRemarksTextBox.Text)
            Case _baseWorksNoneRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_有無, (2).ToString())
            Case _baseWorksUnKnownRadioButton.Checked
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_有無, (3).ToString())
            Case Else
                doc.SetValue(DocumentApplicationLiquefactionKeys.基礎工事_有無, (-1).ToString())
        End Select

        ' The overall remark is outside every Select Case, so it is stored whatever the section
        ' choices are.
        doc.SetValue(DocumentApplicationLiquefactionKeys.全体_備考, _globalMemoTextBox.Text)
    End Sub

#End Region

#End Region

#Region "データ削除"

#Region "データの削除"

#End Region

#End Region

#Region "各オーバーライド関数"

    ''' <summary>
    ''' Searches every control returned by GetAllControls for the enabled TextBox, CheckBox or
    ''' GroupBox with the smallest TabIndex. RadioButton does not derive from CheckBox, so radio
    ''' buttons are never chosen. The comparison is strict, so on equal TabIndex the one met first
    ''' wins. For example, an enabled text box at 5 and a group box at 2 give the group box. If
    ''' nothing qualifies, the result is Nothing.
    ''' </summary>
    Public Overrides Function GetFirstActiveControl(ByVal topControl As Control) As Control
        Dim controls() As Control = GetAllControls(topControl)
        ' Starting at Integer.MaxValue lets the first qualifying control always become the current
        ' candidate.
        Dim minTabIndex As Integer = Integer.MaxValue
        Dim result As Control = Nothing
        Dim ctrl As Control
        Dim isTarget As Boolean

        For Each ctrl In controls
            If ctrl.Enabled Then
                isTarget = False
                If TypeOf ctrl Is TextBox Then
                    isTarget = True
                ElseIf TypeOf ctrl Is CheckBox Then
                    isTarget = True
                ElseIf TypeOf ctrl Is GroupBox Then
                    isTarget = True
                End If
                If isTarget AndAlso ctrl.TabIndex < minTabIndex Then
                    minTabIndex = ctrl.TabIndex
                    result = ctrl
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Reloads the page: the base refresh runs first, then LoadData fills the controls. Focus then
    ''' moves to the work-area panel instead of the first input.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        LoadData()
        Me.ActiveControl = _workAreaPanel
    End Sub

    ''' <summary>
    ''' Runs the base store step before SaveData copies the controls into
    ''' _document.ApplicationLiquefaction.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
        SaveData()
    End Sub

#End Region

#Region "入力チェック処理"

#End Region

#Region "規格外のイベントハンドラ処理"

    ''' <summary>
    ''' Shared CheckedChanged handler wired up by MakeRadioButtonList. It assumes the sender is a
    ''' RadioButton whose direct parent is a GroupBox; any other parent makes DirectCast throw
    ''' InvalidCastException. Switching options raises the event for both the button being cleared
    ''' and the one being checked. SetEnables reads the current checked state each time, so the
    ''' final enabling is the same.
    ''' </summary>
    Private Sub RadioButtons_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim gpBox As GroupBox = DirectCast(DirectCast(sender, RadioButton).Parent, GroupBox)
        SetEnables(gpBox)
    End Sub

#End Region

#Region "パブリックメソッド"

#End Region

#Region "プライベートメソッド"

#Region "更新時の内容の取得設定"


#End Region

#End Region

#Region "コントロール関連の処理"

    ''' <summary>
    ''' Walks the control tree depth-first and attaches RadioButtons_CheckedChanged to every radio
    ''' button found. A radio button's own children are not searched because of the ElseIf. Each
    ''' call adds handlers again, so calling it twice on the same tree would run the handler twice
    ''' per change.
    ''' </summary>
    Private Sub MakeRadioButtonList(ByVal item As Control)
        Dim ctrl As Control
        Dim radio As RadioButton

        For Each ctrl In item.Controls
            If TypeOf ctrl Is RadioButton Then
                radio = DirectCast(ctrl, RadioButton)
                AddHandler radio.CheckedChanged, AddressOf RadioButtons_CheckedChanged
            ElseIf ctrl.HasChildren Then
                MakeRadioButtonList(ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enables or disables a group box's direct child inputs according to whether its "There" radio
    ''' button is checked. Controls nested deeper, labels and other types are left alone.
    ''' </summary>
    Private Sub SetEnables(ByVal gpBox As GroupBox)
        ' The overall-remark group box is left untouched, so its inputs keep whatever Enabled
        ' state they already have.
        If gpBox Is _globalMemoGroupBox Then
            Return
        End If

        ' Stays False when no radio button name contains "There", so every input in such a group
        ' gets disabled. The name match uses case-sensitive String.Contains, and only the first
        ' matching button is read.
        Dim isThere As Boolean = False
        For Each ctrl As Control In gpBox.Controls
            If TypeOf ctrl Is RadioButton AndAlso DirectCast(ctrl, RadioButton).Name.Contains("There") Then
                isThere = DirectCast(ctrl, RadioButton).Checked
                Exit For
            End If
        Next

        For Each child As Control In gpBox.Controls
            Select Case True
                Case TypeOf child Is CheckBox
                    child.Enabled = isThere
                Case TypeOf child Is TextBox
                    ' The other-use text box is not simply enabled under "There". Its state is
                    ' handed to the other-use check box's handler so that the check box decides.
                    ' When the group is not "There", it is always disabled.
                    If child Is _otherHistoryTextBox Then
                        If isThere Then
                            _otherHistoryCheckBox_CheckedChanged(_otherHistoryCheckBox, Nothing)
                        Else
                            child.Enabled = False
                        End If
                    Else
                        child.Enabled = isThere
                    End If
                Case TypeOf child Is Button
                    ' A button tagged with the other-use text box copies that box's Enabled value
                    ' as it stands at this point. The outcome therefore relies on the text box
                    ' having been handled earlier in gpBox.Controls.
                    If child.Tag Is _otherHistoryTextBox Then
                        child.Enabled = _otherHistoryTextBox.Enabled
                    Else
                        child.Enabled = isThere
                    End If
            End Select
        Next
    End Sub

#End Region
End Class

End Namespace
