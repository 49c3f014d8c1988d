' Loads the saved long-term application data into this form's controls, falling back to the shared
' application summary where the application has no values yet. `SetInputData` writes to two
' parallel groups of controls: those prefixed `_1` and those prefixed `_4`, selected by
' `setTarget`. With the default `None`, it first chooses the form type and radio button from the
' stored 認定申請書の様式 value, then fills both groups. With `No1` or `No4`, it refreshes only that
' group. The additional applicants, the proxy and the power-of-attorney fields are refilled on
' every call, whatever `setTarget` is.
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects

Namespace ZALLALOR
Partial Public Class LongTermApplication
    Inherits LongTermWorkPageFormBase

#Region "プロパティ"

#End Region

    ''' <summary>
    ''' Only `None` changes `_longTermApplianceType` and the radio buttons. `No1` skips the `_4`
    ''' block and `No4` skips the `_1` block. Any other value runs both blocks without touching the
    ''' selected type.
    ''' </summary>
    Private Sub SetInputData(Optional ByVal setTarget As LongTermApplianceTypes = LongTermApplianceTypes.None)
        Dim tmpDate As Date

        tmpDate = New Date
        Dim dateStr As String

        With _document.LongTermApplication
            ' Computed once, before any control is written. It decides, for all three applicant
            ' and power-of-attorney sections below, whether to prefill from the summary's 建築主
            ' fields or use the application's own stored fields. A dictionary with even one key
            ' counts as not blank, so the summary is then ignored entirely.
            Dim isLongTermApplicationBlank As Boolean = .DataDictionary.Count <= 0
            ' When a specific group is requested, the current type and radio button are left as
            ' they are; this lets a caller refresh one group without changing the user's
            ' selection.
            If setTarget = LongTermApplianceTypes.None Then
                _longTermApplianceType = LongTermApplianceTypes.None
                ' A stored value of 1 selects `No1`; any other value returned by `GetIntValue`
                ' selects `No4`. The checked radio button and `_longTermApplianceType` are kept in
                ' step.
                If .GetIntValue(DocumentLongTermApplicationKeys.認定申請書の様式) = 1 Then
                    _longTermApplianceType1RadioButton.Checked = True
                    _longTermApplianceType = LongTermApplianceTypes.No1
                Else
                    _longTermApplianceType4RadioButton.Checked = True
                    _longTermApplianceType = LongTermApplianceTypes.No4
                End If
            End If

            If setTarget <> LongTermApplianceTypes.No4 Then

                ' The application date falls back to the summary's 認定申請予定日 only when the stored
                ' string is Nothing or empty. A non-empty string that fails to parse does not fall
                ' back to the summary; it goes straight to today.
                dateStr = .GetValue(DocumentLongTermApplicationKeys.申請日)
                If String.IsNullOrEmpty(dateStr) Then
                    dateStr = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
                End If
                tmpDate = New Date
                ' `TryParse` uses the current culture. An empty or unparseable string shows
                ' today's date, so the picker always has a value even when no date was ever saved.
                ' For example, "2024/13/40" fails to parse and displays today.
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _1scheduledApplicationDate.Value = tmpDate
                Else
                    _1scheduledApplicationDate.Value = Date.Today
                End If

                _1destinationTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.宛名)
                ' When the application has no data yet, the four 建築主 address parts from the
                ' summary are concatenated with no separator into the first address line. For
                ' example, the parts "A", "B", "C" and "1" become "ABC1". The second line is
                ' cleared so nothing from an earlier load remains.
                If isLongTermApplicationBlank = True Then
                    With _document.ApplicationSummary
                        _1applicantAddressTextbox1.Text = .GetValue(DocumentApplicationSummaryKeys.建築主都道府県) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主市区郡) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主区町村) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主番地)
                        _1applicantAddressTextbox2.Text = ""
                        _1applicantNameTextbox.Text = .GetValue(DocumentApplicationSummaryKeys.建築主会社名)
                        _1nameTextbox.Text = .GetValue(DocumentApplicationSummaryKeys.建築主氏名)
                    End With
                Else
                    _1applicantAddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者住所1)
                    _1applicantAddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者住所2)
                    _1applicantNameTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.申請者会社名)
                    _1nameTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.申請者氏名)
                End If

                ' Each pair of checkboxes is set together so exactly one of the pair is checked.
                ' With no saved key, 確認の特例 defaults to unchecked (the "no" box checked).
                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.確認の特例) Then
                    _1specialConfiCheckbox.Checked = .GetBoolValue(DocumentLongTermApplicationKeys.確認の特例)
                    _1noSpecialConfiCheckbox.Checked = Not _1specialConfiCheckbox.Checked
                Else
                    _1specialConfiCheckbox.Checked = False
                    _1noSpecialConfiCheckbox.Checked = True
                End If

                ' Unlike the flag above, 法律の適用 defaults to checked when the key has never been
                ' saved.
                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.法律の適用) Then
                    _1applyLawChecbox.Checked = .GetBoolValue(DocumentLongTermApplicationKeys.法律の適用)
                    _1notApplyLawChecbox.Checked = Not _1applyLawChecbox.Checked
                Else
                    _1applyLawChecbox.Checked = True
                    _1notApplyLawChecbox.Checked = False
                End If

                _1maintenanceAfterConstructionTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全1)
                _1maintenanceAfterConstructionTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全2)
                _1maintenanceAfterConstructionTextbox3.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全3)
                _1maintenanceAfterConstructionTextbox4.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全4)

                _1architecturalFundingPlanTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画1)
                _1architecturalFundingPlanTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画2)
                _1architecturalFundingPlanTextbox3.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画3)

                _1fundingPlanForMaintenanceTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.維持保全資金計画1)
                _1fundingPlanForMaintenanceTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.維持保全資金計画2)
                _1fundingPlanForMaintenanceTextbox3.Text = .GetValue(DocumentLongTermApplicationKeys.維持保全資金計画3)

                ' The construction start date uses the same two-step fallback as the application
                ' date: the stored value, then the summary, then today.
                dateStr = .GetValue(DocumentLongTermApplicationKeys.工事の着手予定年月日)
                If String.IsNullOrEmpty(dateStr) Then
                    dateStr = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日)
                End If
                tmpDate = New Date
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _1constructionStartDate.Value = tmpDate
                Else
                    _1constructionStartDate.Value = Date.Today
                End If

                ' The completion date has no summary fallback; a missing or unparseable stored
                ' value goes straight to today.
                dateStr = .GetValue(DocumentLongTermApplicationKeys.工事の完了予定年月日)
                tmpDate = New Date
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _1completionDate.Value = tmpDate
                Else
                    _1completionDate.Value = Date.Today
                End If
            End If

            ' This block mirrors the `_1` block for the `_4` controls and reads the same keys, so
            ' both groups show identical values for shared fields such as 申請日 and 宛名.
            If setTarget <> LongTermApplianceTypes.No1 Then
                dateStr = .GetValue(DocumentLongTermApplicationKeys.申請日)
                If String.IsNullOrEmpty(dateStr) Then
                    dateStr = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
                End If
                tmpDate = New Date
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _4scheduledApplicationDate.Value = tmpDate
                Else
                    _4scheduledApplicationDate.Value = Date.Today
                End If

                _4destinationTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.宛名)
                If isLongTermApplicationBlank = True Then
                    With _document.ApplicationSummary
                        _4applicantAddressTextbox1.Text = .GetValue(DocumentApplicationSummaryKeys.建築主都道府県) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主市区郡) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主区町村) _
                                                        & .GetValue(DocumentApplicationSummaryKeys.建築主番地)
                        _4applicantAddressTextbox2.Text = ""
                        _4applicantNameTextbox.Text = .GetValue(DocumentApplicationSummaryKeys.建築主会社名)
                        _4nameTextbox.Text = .GetValue(DocumentApplicationSummaryKeys.建築主氏名)
                    End With
                Else
                    _4applicantAddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者住所1)
                    _4applicantAddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者住所2)
                    _4applicantNameTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.申請者会社名)
                    _4nameTextbox.Text = .GetValue(DocumentLongTermApplicationKeys.申請者氏名)
                End If

                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.確認の特例) Then
                    _4specialConfiCheckbox.Checked = .GetBoolValue(DocumentLongTermApplicationKeys.確認の特例)
                    _4noSpecialConfiCheckbox.Checked = Not _4specialConfiCheckbox.Checked
                Else
                    _4specialConfiCheckbox.Checked = False
                    _4noSpecialConfiCheckbox.Checked = True
                End If

                If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.法律の適用) Then
                    _4applyLawChecbox.Checked = .GetBoolValue(DocumentLongTermApplicationKeys.法律の適用)
                    _4notApplyLawChecbox.Checked = Not _4applyLawChecbox.Checked
                Else
                    _4applyLawChecbox.Checked = True
                    _4notApplyLawChecbox.Checked = False
                End If

                ' The apartment management pair is only written when `TimingOfApplication`
                ' compares at or after 竣工等の報告の後 in the enum's ordering. Otherwise both checkboxes
                ' keep whatever state they already had.
                If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.竣工等の報告の後 Then
                    If .DataDictionary.ContainsKey(DocumentLongTermApplicationKeys.マンションの管理の適正化) Then
                        _4apartmentManageCheckbox.Checked = .GetBoolValue(DocumentLongTermApplicationKeys.マンションの管理の適正化)
                        _4noApartmentManageCheckbox.Checked = Not _4apartmentManageCheckbox.Checked
                    Else
                        _4apartmentManageCheckbox.Checked = False
                        _4noApartmentManageCheckbox.Checked = True
                    End If
                End If

                ' The `_4` group reads only three 建築後の維持保全 lines and has no 維持保全資金計画 fields. Keys
                ' 建築後の維持保全4 and the maintenance funding keys are therefore shown only in the `_1`
                ' group.
                _4maintenanceAfterConstructionTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全1)
                _4maintenanceAfterConstructionTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全2)
                _4maintenanceAfterConstructionTextbox3.Text = .GetValue(DocumentLongTermApplicationKeys.建築後の維持保全3)

                _4architecturalFundingPlanTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画1)
                _4architecturalFundingPlanTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画2)
                _4architecturalFundingPlanTextbox3.Text = .GetValue(DocumentLongTermApplicationKeys.建築資金計画3)

                dateStr = .GetValue(DocumentLongTermApplicationKeys.工事の着手予定年月日)
                If String.IsNullOrEmpty(dateStr) Then
                    dateStr = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日)
                End If
                tmpDate = New Date
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _4constructionStartDate.Value = tmpDate
                Else
                    _4constructionStartDate.Value = Date.Today
                End If

                ' As in the `_1` group, the completion date falls back directly to today, with no
                ' lookup in the summary.
                dateStr = .GetValue(DocumentLongTermApplicationKeys.工事の完了予定年月日)
                tmpDate = New Date
                If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                    _4completionDate.Value = tmpDate
                Else
                    _4completionDate.Value = Date.Today
                End If
                ' 管理者等の決定の予定時期 is shown as free text rather than parsed as a date, and exists only
                ' in the `_4` group.
                _4AdminDecision.Text = .GetValue(DocumentLongTermApplicationKeys.管理者等の決定の予定時期)
            End If

            ' Applicants 2 to 6 are always read from the application's own keys, even when it is
            ' blank. They get no summary prefill, unlike the first applicant.
            _applicant2AddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者2住所1)
            _applicant2AddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者2住所2)
            _applicant2NameTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者2氏名1)
            _applicant2NameTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者2氏名2)

            _applicant3AddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者3住所1)
            _applicant3AddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者3住所2)
            _applicant3NameTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者3氏名1)
            _applicant3NameTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者3氏名2)

            _applicant4AddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者4住所1)
            _applicant4AddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者4住所2)
            _applicant4NameTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者4氏名1)
            _applicant4NameTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者4氏名2)

            _applicant5AddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者5住所1)
            _applicant5AddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者5住所2)
            _applicant5NameTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者5氏名1)
            _applicant5NameTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者5氏名2)

            _applicant6AddressTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者6住所1)
            _applicant6AddressTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者6住所2)
            _applicant6NameTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.申請者6氏名1)
            _applicant6NameTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.申請者6氏名2)

            ' The proxy fields are read only from the application, with no summary fallback.
            _proxyCompanyTextbox1.Text = .GetValue(DocumentLongTermApplicationKeys.委任先会社名1)
            _proxyCompanyTextbox2.Text = .GetValue(DocumentLongTermApplicationKeys.委任先会社名2)
            _proxyNameTextBox.Text = .GetValue(DocumentLongTermApplicationKeys.委任先氏名)
            _proxyAdressTextBox1.Text = .GetValue(DocumentLongTermApplicationKeys.委任先住所1)
            _proxyAdressTextBox2.Text = .GetValue(DocumentLongTermApplicationKeys.委任先住所2)
            ' The power-of-attorney date checks only the application's 委任日 key; if it is empty or
            ' unparseable, the picker shows today.
            dateStr = .GetValue(DocumentLongTermApplicationKeys.委任日)
            tmpDate = New Date
            If dateStr.Length > 0 AndAlso Date.TryParse(dateStr, tmpDate) Then
                _poaDate.Value = tmpDate
            Else
                _poaDate.Value = Date.Today
            End If

            ' The power-of-attorney source uses the same blank test as the first applicant. The
            ' summary's company name is not used here, and the second address and name lines are
            ' cleared so no stale text remains.
            If isLongTermApplicationBlank = True Then
                With _document.ApplicationSummary
                    _poaAdressTextBox1.Text = .GetValue(DocumentApplicationSummaryKeys.建築主都道府県) _
                                            & .GetValue(DocumentApplicationSummaryKeys.建築主市区郡) _
                                            & .GetValue(DocumentApplicationSummaryKeys.建築主区町村) _
                                            & .GetValue(DocumentApplicationSummaryKeys.建築主番地)
                    _poaAdressTextBox2.Text = ""
                    _poaNameTextBox1.Text = .GetValue(DocumentApplicationSummaryKeys.建築主氏名)
                    _poaNameTextBox2.Text = ""
                End With
            Else
                _poaAdressTextBox1.Text = .GetValue(DocumentLongTermApplicationKeys.委任元住所1)
                _poaAdressTextBox2.Text = .GetValue(DocumentLongTermApplicationKeys.委任元住所2)
                _poaNameTextBox1.Text = .GetValue(DocumentLongTermApplicationKeys.委任元氏名1)
                _poaNameTextBox2.Text = .GetValue(DocumentLongTermApplicationKeys.委任元氏名2)
            End If
        End With
    End Sub


End Class


End Namespace
