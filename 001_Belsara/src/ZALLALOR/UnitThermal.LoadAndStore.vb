' Loads and stores the thermal insulation unit page, moving values between a
' DocumentUnitThermalInsulation and the page's check boxes and text boxes. RefreshPage builds the
' page state first. It sets _isOmitSpec and _selected_RC, shows or hides rank boxes up to
' _maxRank, and then calls SetData to fill the controls from the document. StorePage clears the
' destination dictionary and writes back only the items that the chosen rank, the structure and
' group visibility allow. RegistButtonClickEvent and OnGroupConfirmDialog_OKButtonClicked check
' the input before registration goes ahead. RefreshPage has to run before SetData or StorePage,
' because both read the flags it sets.
Imports Belsara.Utilitys
Imports Belsara.ElTabelle
Imports Belsara.BaseCollections
Imports Belsara.DocumentData
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjectsCollections
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataUtils
Imports Belsara.ExcelLateBinding
Imports Belsara.XmlApplication

Namespace ZALLALOR
Partial Public Class UnitThermal
    Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Fills the controls from the active unit document. Most branches only ever set a control to
    ''' checked and never clear one, so a check left over from earlier stays set. _pageInitializing
    ''' is raised for the whole fill, so members that read it can tell these changes apart from user
    ''' edits. The flag is lowered again only if no exception escapes before the end.
    ''' </summary>
    Protected Sub SetData()
        _pageInitializing = True
        If ActiveGroup IsNot Nothing AndAlso ActiveUnitDocument IsNot Nothing Then
            Dim doc As DocumentUnitThermalInsulation = DirectCast(ActiveUnitDocument, DocumentUnitThermalInsulation)
            ' A rank of 0 or less leaves the rank group alone. If the stored rank is above the
            ' ranks RefreshPage made visible, FindItemByTag can return Nothing, and then no rank
            ' box gets checked.
            Dim rank As Integer = doc.GetIntValue(DocumentUnitThermalInsulationKeys.等級)
            If rank > 0 Then
                Dim rankCheckBox As CheckBox = _rankGroupCheckBox.FindItemByTag(rank, True)
                If rankCheckBox IsNot Nothing Then
                    rankCheckBox.Checked = True
                End If
            End If

            ' The region is stored as the integer text of a ThermalAreaTypeKeys value, and CInt
            ' throws if that text is not numeric. For example, a stored "5" checks the check box
            ' whose Tag is 5. The first match ends the loop, and AndAlso keeps CInt away from the
            ' Tag of any control that is not a check box.
            Dim areaNumber As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
            Dim areaString As String = ""
            If doc.TryGetValue(DocumentUnitThermalInsulationKeys.地域区分, areaString) Then
                areaNumber = CType(CInt(areaString), ZALLALORConstants.ThermalAreaTypeKeys)
                For Each item As Control In _areaGroupBox.Controls
                    If TypeOf item Is CheckBox AndAlso CInt(item.Tag) = areaNumber Then
                        DirectCast(item, CheckBox).Checked = True
                        Exit For
                    End If
                Next
            End If

            ' The credential method boxes, the certificate number and the license box are read
            ' only when the full or the partial credential flag is stored. When neither is stored,
            ' those controls stay as they are.
            Dim credential As Boolean = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用)
            Dim credentialPart As Boolean = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用_住宅部分)

            If credential OrElse credentialPart Then
                _credentialCheckBox.Checked = credential
                _credentialPartCheckBox.Checked = credentialPart
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_製造者認証) Then
                    _credentialMethodCheckBox1.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_型式認定) Then
                    _credentialMethodCheckBox2.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_特認) Then
                    _credentialMethodCheckBox3.Checked = True
                End If

                _credentialNumberTextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号)
                _licenseCheckBox.Checked = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_結露対策防止)
            End If

            ' The standards, condensation and heat bridge sections are skipped when the full
            ' credential and the license box are both checked, or when the rank is 1. For example,
            ' rank 4 with only the partial credential plus the license still loads everything,
            ' because the full credential is false. The license box is read from the control,
            ' which was set just above.
            If Not (credential AndAlso _licenseCheckBox.Checked) AndAlso rank <> 1 Then
                ' The performance standard branch comes first, so if the performance and
                ' specification keys are both stored, only the performance items are restored.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_性能基準) Then
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_性能基準) Then
                        _newStandardCheckBox1.Checked = True
                    End If
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAの基準に適合) Then
                        _newStandardUACheckBox.Checked = True
                        If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAを表示) Then
                            _showUACheckBox.Checked = True
                            _newStandardUATextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.新基準_UA値)
                        End If
                    End If
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAの基準に適合) Then
                        _newStandardηACheckBox.Checked = True
                        If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAを表示) Then
                            _showηACheckBox.Checked = True
                            _newStandardηATextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.新基準_ηA値)
                        End If
                    End If
                ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_仕様基準) Then
                    ' _isOmitSpec comes from RefreshPage (TimingOfApplication of 4 or more). When
                    ' it is set, only the specification box is checked, and the conditions, body
                    ' insulation and opening ratio items are not restored.
                    If _isOmitSpec Then
                        _newStandardCheckBox3.Checked = True
                    Else
                        _matchConditinCheckBox.Checked = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用条件)

                        _heatThroughBodyCheckBox1.Checked = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱貫流率基準)
                        _heatThroughBodyCheckBox2.Checked = doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱抵抗値基準)

                        _newStandardCheckBox3.Checked = True
                        ' The four opening ratio divisions are restored as a single choice, tried
                        ' in the order い, ろ, は, に. The first stored flag wins and any later ones
                        ' are ignored.
                        If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分い) Then
                            _newStandardOtherDivisionCheckBox1.Checked = True
                        ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分ろ) Then
                            _newStandardOtherDivisionCheckBox2.Checked = True
                        ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分は) Then
                            _newStandardOtherDivisionCheckBox3.Checked = True
                        ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分に) Then
                            _newStandardOtherDivisionCheckBox4.Checked = True
                        End If
                    End If
                End If

                ' The vapour barrier items are restored only when the fiber insulation flag is
                ' stored. Without it, their stored values are not read at all.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材) Then
                    _fiberHeatInsulatorCheckBox.Checked = True
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置) Then
                        _vapourBarrierCheckBox1.Checked = True
                    End If
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用) Then
                        _vapourBarrierCheckBox2.Checked = True
                    End If
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用) Then
                        _vapourBarrierCheckBox3.Checked = True
                        _vapourBarrierTextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定番号)
                        ' If neither the type approval flag nor the special approval flag is
                        ' stored, a non-empty certificate number still checks box 5. A number
                        ' saved without a method therefore comes back as special approval.
                        If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_型式認定) Then
                            _vapourBarrierCheckBox4.Checked = True
                        ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_特認) Then
                            _vapourBarrierCheckBox5.Checked = True
                        ElseIf _vapourBarrierTextBox.Text.Length > 0 Then
                            _vapourBarrierCheckBox5.Checked = True
                        End If
                    End If
                End If
                ' The aerated layer, insulation construction and heat bridge items are restored
                ' whatever the rank or structure. StorePage, by contrast, filters them by rank, RC
                ' structure and group visibility.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置) Then
                    _aeratedZoneCheckBox1.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用) Then
                    _aeratedZoneCheckBox2.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用) Then
                    _aeratedZoneCheckBox3.Checked = True
                    _aeratedZoneTextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定番号)
                    ' The fallback is the same as for the vapour barrier: with no method flag
                    ' stored, a loaded certificate number on its own selects box 5.
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_型式認定) Then
                        _aeratedZoneCheckBox4.Checked = True
                    ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_特認) Then
                        _aeratedZoneCheckBox5.Checked = True
                    ElseIf _aeratedZoneTextBox.Text.Length > 0 Then
                        _aeratedZoneCheckBox5.Checked = True
                    End If
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_断熱材の施工) Then
                    _heatInsulatorCheckBox.Checked = True
                End If

                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り) Then
                    _heatBridgeCheckBox1.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用) Then
                    _heatBridgeCheckBox2.Checked = True
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等) Then
                    _heatBridgeCheckBox3.Checked = True
                    _heatBridgeTextBox.Text = doc.GetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定番号)
                    ' The heat bridge method follows the same order: type approval first, then
                    ' special approval, then any non-empty number selects box 5.
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_型式認定) Then
                        _heatBridgeCheckBox4.Checked = True
                    ElseIf doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_特認) Then
                        _heatBridgeCheckBox5.Checked = True
                    ElseIf _heatBridgeTextBox.Text.Length > 0 Then
                        _heatBridgeCheckBox5.Checked = True
                    End If
                End If
            End If

            ' The description panel is loaded after the fields, from the same active unit
            ' document.
            LoadDescription(_descriptionPanel, Me.ActiveUnitDocument)
            doc = Nothing
        End If

        _pageInitializing = False
    End Sub

    ''' <summary>
    ''' Rebuilds the page state in this order: base refresh, the specification omission flag, the
    ''' zone button, the RC flag, the visible rank boxes, and then SetData, RefreshEnableState and
    ''' ConnectDescription. SetData depends on _isOmitSpec and on the rank boxes being in place. For
    ''' that reason the steps before it must not be moved after it.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' For example, a TimingOfApplication of 4 or 5 sets _isOmitSpec, and 3 clears it.
        _isOmitSpec = Me._root.ActiveDocument.Properties.TimingOfApplication >= 4
        If Me._document IsNot Nothing Then
            _displayItemLabel.Text = "5-1 断熱等性能等級"
        End If
        If Me._document IsNot Nothing Then
            _titleLabel.Text = "5-1 断熱等性能等級"
        End If

        Dim cp As Control
        For Each cp In _descriptionPanel.Parent.Controls
        Next

        ' The zone reference button is disabled only when the prefecture and the city are both
        ' null or empty. A value in either one enables it.
        Dim ActiveBuildingArea As String = Me._root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        Dim ActiveBuildingArea2 As String = Me._root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        If (String.IsNullOrEmpty(ActiveBuildingArea) = True And String.IsNullOrEmpty(ActiveBuildingArea2) = True) Then
            _referZoneAreaButton.Enabled = False
        Else
            _referZoneAreaButton.Enabled = True
        End If

        ' _selected_RC is cleared first, then set when the main structure or the partial structure
        ' code is RC general, RC prefab or SRC. A failed TryParse leaves iValue at 0. For example,
        ' a main S structure with an SRC partial structure still sets the flag.
        Me._selected_RC = False
        With Me._document.ApplicationBuilding
            Dim st As ConstructionTypeKeys = ConstructionTypeKeys.None
            Dim iValue As Integer = 0

            Int32.TryParse(.GetValue(DocumentApplicationBuildingKeys.構造), iValue)
            Select Case iValue
                Case ConstructionDetailTypeKeys.ＲＣ造_一般, ConstructionDetailTypeKeys.ＲＣ造_プレハブ, ConstructionDetailTypeKeys.ＳＲＣ造
                    Me._selected_RC = True
                Case ConstructionTypeKeys.None
                Case ConstructionDetailTypeKeys.Ｓ造_一般, ConstructionDetailTypeKeys.Ｓ造_プレハブ
                Case Else
            End Select

            iValue = 0
            Int32.TryParse(.GetValue(DocumentApplicationBuildingKeys.一部), iValue)
            Select Case iValue
                Case ConstructionDetailTypeKeys.ＲＣ造_一般, ConstructionDetailTypeKeys.ＲＣ造_プレハブ, ConstructionDetailTypeKeys.ＳＲＣ造
                    Me._selected_RC = True
                Case ConstructionTypeKeys.None
                Case ConstructionDetailTypeKeys.Ｓ造_一般, ConstructionDetailTypeKeys.Ｓ造_プレハブ
                Case Else
            End Select

        End With

        ' The first rank item's Tag is the current top rank, since boxes are inserted at index 0.
        ' With a first tag of 5 and a _maxRank of 7, ranks 6 and then 7 are moved out of
        ' _hiddenRankCheckBoxes, so 7 ends up first. Going the other way, a first tag of 7 and a
        ' _maxRank of 5 removes 7 and then 6 from the top and stores each one under its rank.
        ' Growing the list expects a hidden entry for every rank being restored.
        _maxRank = GetMaxRank(Me._root.ActiveDocument.Properties.TimingOfApplication)
        Dim defaultTag As Integer = CInt(_rankGroupCheckBox.Items.First.Tag)
        If _maxRank > defaultTag Then
            Dim i As Integer
            For i = defaultTag + 1 To _maxRank
                Dim chkBox As CheckBox = _hiddenRankCheckBoxes(i)
                _rankGroupCheckBox.Items.Insert(0, chkBox)
                _hiddenRankCheckBoxes.Remove(i)
                _rankGroupCheckBox.Refresh()
                chkBox.Visible = True
            Next
        ElseIf _maxRank < defaultTag Then
            Dim i As Integer
            For i = defaultTag To _maxRank + 1 Step -1
                Dim chkbox As CheckBox = _rankGroupCheckBox.Items.First
                _rankGroupCheckBox.Items.Remove(chkbox)
                _hiddenRankCheckBoxes.Add(i, chkbox)
                _rankGroupCheckBox.Refresh()
                chkbox.Visible = False
            Next
        End If

        ' SetData runs only after the rank list has been rebuilt, so the stored rank can find its
        ' visible box.
        SetData()
        RefreshEnableState()

        ConnectDescription(_descriptionPanel)
    End Sub

    ''' <summary>
    ''' The description panel is released from its handlers before its content is saved into the
    ''' active unit document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' Writes the page into the document. If CancelStorePage is set, it returns before the base
    ''' store. The destination DataDictionary is cleared first, so a box that is unchecked or hidden
    ''' writes nothing, and its key stays absent. Booleans are written only as True.ToString().
    ''' </summary>
    Public Overrides Sub StorePage()
        If CancelStorePage = True Then
            Return
        End If

        MyBase.StorePage()
        If Me.ActiveUnitDocument IsNot Nothing AndAlso Me.ActiveUnitDocument.DestGroup IsNot Nothing Then

            Dim doc As DocumentUnitThermalInsulation = DirectCast(ActiveUnitDocument, DocumentUnitThermalInsulation)
            doc.DestGroup.DataDictionary.Clear()
            Dim rank As Integer = 0
            ' With no rank checked, rank stays 0. In that case only the region and credential
            ' values can be written, because every later section needs a rank above 1.
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                rank = _rankGroupCheckBox.CheckedItem.Tag
                doc.SetValue(DocumentUnitThermalInsulationKeys.等級, rank.ToString)
            End If

            Dim areaNumber As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
            If _areaCheckManager.CheckedItem IsNot Nothing Then
                areaNumber = CType(_areaCheckManager.CheckedItem.Tag, ZALLALORConstants.ThermalAreaTypeKeys)
                doc.SetValue(DocumentUnitThermalInsulationKeys.地域区分, CInt(areaNumber).ToString())
            End If

            ' Only one credential scope is stored, and the full credential wins when both boxes
            ' are checked. The three method flags are written independently, so more than one can
            ' be saved.
            If _credentialCheckBox.Checked OrElse _credentialPartCheckBox.Checked Then
                If _credentialCheckBox.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_活用, True.ToString())
                ElseIf _credentialPartCheckBox.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_活用_住宅部分, True.ToString())
                End If
                If _credentialMethodCheckBox1.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_製造者認証, True.ToString())
                End If
                If _credentialMethodCheckBox2.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_型式認定, True.ToString())
                End If
                If _credentialMethodCheckBox3.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_特認, True.ToString())
                End If

                If _credentialNumberTextBox.Text.Length > 0 Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号, _credentialNumberTextBox.Text)
                End If
                If _licenseCheckBox.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.認定書等_結露対策防止, True.ToString())
                End If
            End If
            ' Rank 1, or no rank, writes nothing from here on.
            If rank > 1 Then
                ' Only the full credential skips the standards. The partial credential does not
                ' block them.
                If Not _credentialCheckBox.Checked Then
                    If _newStandardCheckBox1.Checked Or _newStandardCheckBox2.Checked Then
                        If _newStandardCheckBox1.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_性能基準, True.ToString())
                        End If
                        ' The UA value needs three things to be saved: UA compliance checked, UA
                        ' display checked and a non-empty text. This is the same nesting SetData
                        ' uses to restore it.
                        If _newStandardUACheckBox.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_UAの基準に適合, True.ToString())
                            If _showUACheckBox.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_UAを表示, True.ToString)
                                If _newStandardUATextBox.Text.Length > 0 Then
                                    doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_UA値, _newStandardUATextBox.Text)
                                End If
                            End If
                        End If
                        If _newStandardηACheckBox.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_ηAの基準に適合, True.ToString)
                            If _showηACheckBox.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_ηAを表示, True.ToString)
                                If _newStandardηATextBox.Text.Length > 0 Then
                                    doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_ηA値, _newStandardηATextBox.Text)
                                End If
                            End If
                        End If
                    ElseIf _newStandardCheckBox3.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_仕様基準, True.ToString)
                        ' With _isOmitSpec set, only the specification key is written, which
                        ' matches what SetData restores in that case.
                        If Not _isOmitSpec Then
                            If _matchConditinCheckBox.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_適用条件, True.ToString)
                            End If
                            ' Heat transmittance wins if both body insulation boxes are checked,
                            ' so at most one of the two keys is saved.
                            If _heatThroughBodyCheckBox1.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱貫流率基準, True.ToString)
                            ElseIf _heatThroughBodyCheckBox2.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱抵抗値基準, True.ToString)
                            End If

                            ' The opening ratio divisions are saved as a single choice, checked in
                            ' the order い, ろ, は, に.
                            If _newStandardOtherDivisionCheckBox1.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分い, True.ToString)
                            ElseIf _newStandardOtherDivisionCheckBox2.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分ろ, True.ToString)
                            ElseIf _newStandardOtherDivisionCheckBox3.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分は, True.ToString)
                            ElseIf _newStandardOtherDivisionCheckBox4.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分に, True.ToString)
                            End If
                        End If
                    End If
                End If

                ' The vapour barrier is saved only when its group box is visible and fiber
                ' insulation is checked. Boxes left checked inside a hidden group are dropped.
                If _vapourBarrierGroupBox.Visible AndAlso _fiberHeatInsulatorCheckBox.Checked Then
                    doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材, True.ToString)

                    If _vapourBarrierCheckBox1.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置, True.ToString)
                    End If
                    If _vapourBarrierCheckBox2.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用, True.ToString)
                    End If
                    If _vapourBarrierCheckBox3.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用, True.ToString)

                        ' The certificate number and method are saved only when box 4 or box 5 is
                        ' checked, and type approval wins if both are. A number typed with neither
                        ' method box checked is not written.
                        If _vapourBarrierCheckBox4.Checked OrElse _vapourBarrierCheckBox5.Checked Then
                            If _vapourBarrierTextBox.Text.Length > 0 Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定番号, _vapourBarrierTextBox.Text)
                            End If

                            If _vapourBarrierCheckBox4.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_型式認定, True.ToString)
                            ElseIf _vapourBarrierCheckBox5.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_特認, True.ToString)
                            End If
                        End If
                    End If

                End If

                If _aeratedZoneGroupBox.Visible Then
                    ' The aerated layer items are kept only for ranks 4 to 7. For ranks 2 and 3
                    ' they are dropped even when the group is visible.
                    If rank = 4 OrElse rank = 5 OrElse rank = 6 OrElse rank = 7 Then
                        If _aeratedZoneCheckBox1.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置, True.ToString)
                        End If
                        If _aeratedZoneCheckBox2.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用, True.ToString)
                        End If
                        If _aeratedZoneCheckBox3.Checked Then
                            doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用, True.ToString)

                            If _aeratedZoneCheckBox4.Checked OrElse _aeratedZoneCheckBox5.Checked Then
                                If _aeratedZoneTextBox.Text.Length > 0 Then
                                    doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定番号, _aeratedZoneTextBox.Text)
                                End If

                                If _aeratedZoneCheckBox4.Checked Then
                                    doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_型式認定, True.ToString)
                                ElseIf _aeratedZoneCheckBox5.Checked Then
                                    doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_特認, True.ToString)
                                End If
                            End If
                        End If
                    End If
                End If
                ' Insulation construction is saved only for RC or SRC structures, as set by
                ' RefreshPage, at rank 3 or above.
                If Me._selected_RC And rank >= 3 Then
                    If _heatInsulatorCheckBox.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.結露防止_断熱材の施工, True.ToString)
                    End If
                End If

                ' The heat bridge items need the group to be visible, an RC or SRC structure and a
                ' rank from 2 to 7. For example, rank 3 with an RC structure and a visible group
                ' saves them, while rank 8 does not.
                If (_heatBridgeGroupBox.Visible AndAlso Me._selected_RC) And _
                   (rank = 7 Or rank = 6 Or rank = 5 Or rank = 4 Or rank = 3 Or rank = 2) AndAlso _heatBridgeGroupBox.Visible Then

                    If _heatBridgeCheckBox1.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り, True.ToString)
                    End If
                    If _heatBridgeCheckBox2.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用, True.ToString)
                    End If
                    If _heatBridgeCheckBox3.Checked Then
                        doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等, True.ToString)

                        ' As with the other groups, the heat bridge number and method are written
                        ' only when box 4 or box 5 is checked, and box 4 takes priority.
                        If _heatBridgeCheckBox4.Checked OrElse _heatBridgeCheckBox5.Checked Then
                            If _heatBridgeTextBox.Text.Length > 0 Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定番号, _heatBridgeTextBox.Text)
                            End If

                            If _heatBridgeCheckBox4.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_型式認定, True.ToString)
                            ElseIf _heatBridgeCheckBox5.Checked Then
                                doc.SetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_特認, True.ToString)
                            End If
                        End If
                    End If

                End If
            End If

            ' The description panel is saved last, into the same active unit document.
            SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)
            doc = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Checks the input before registering and calls the base method only when every check passes.
    ''' Each failure shows one message and returns.
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)

        Dim ctl As Control = Nothing

        Dim rank As Integer = 0
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            rank = _rankGroupCheckBox.CheckedItem.Tag
        End If

        ' The region defaults to None when no region box is checked, and the comparisons below
        ' then use that value.
        Dim areaNumber As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
        If _areaCheckManager.CheckedItem IsNot Nothing Then
            areaNumber = DirectCast(_areaCheckManager.CheckedItem.Tag, ZALLALORConstants.ThermalAreaTypeKeys)
        End If

        Dim msg As String = ""
        ' These checks apply only on the performance path without the full credential. UA
        ' compliance is required when the rank is above 1 and the region is below 8. ηA compliance
        ' is required when the rank is above 2 and the region is 5 or higher. For example, rank 3
        ' in region 6 with neither box checked lists both labels on separate lines. Rank 2 in
        ' region 8 requires neither.
        If Not _credentialCheckBox.Checked AndAlso _newStandardCheckBox1.Checked Then
            If rank > 1 _
                AndAlso areaNumber < 8 _
                    AndAlso Not _newStandardUACheckBox.Checked Then

                msg = String.Concat("「", _newStandardUACheckBox.Text, "」")
            End If

            If rank > 2 _
                AndAlso areaNumber >= 5 _
                    AndAlso Not _newStandardηACheckBox.Checked Then

                msg = String.Concat(msg, vbCrLf, "「", _newStandardηACheckBox.Text, "」")
            End If

            If msg <> "" Then
                msg &= "がチェックされていません。"
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' Looks for a missing certificate number in a fixed order: credential, vapour barrier,
        ' aerated layer, heat bridge. Only the first match gets the focus and the message. The
        ' three group checks look only at box 3 and its text, not at whether the group is visible.
        If (_credentialCheckBox.Checked AndAlso _
                (_credentialMethodCheckBox1.Checked Or _
                 _credentialMethodCheckBox2.Checked Or _
                 _credentialMethodCheckBox3.Checked) AndAlso _
                _credentialNumberTextBox.Text.Length = 0) Then

            ctl = _credentialNumberTextBox
        End If

        If ctl Is Nothing Then
            If _vapourBarrierCheckBox3.Checked AndAlso _vapourBarrierTextBox.Text.Length = 0 Then
                ctl = _vapourBarrierTextBox
            End If
        End If

        If ctl Is Nothing Then
            If _aeratedZoneCheckBox3.Checked AndAlso _aeratedZoneTextBox.Text.Length = 0 Then
                ctl = _aeratedZoneTextBox
            End If
        End If

        If ctl Is Nothing Then
            If _heatBridgeCheckBox3.Checked AndAlso _heatBridgeTextBox.Text.Length = 0 Then
                ctl = _heatBridgeTextBox
            End If
        End If

        If ctl IsNot Nothing Then
            ctl.Focus()
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Registration goes ahead only after both checks have passed.
        MyBase.RegistButtonClickEvent(sender, e)

    End Sub

    ''' <summary>
    ''' After the base handling, gathers the region numbers allowed for the building's prefecture.
    ''' These are taken from column 1 of the energy saving region sheet, in rows whose column 2 text
    ''' equals the prefecture. The SortedList is used as a set, so repeated region numbers are added
    ''' once. If the checked region is not in that set, the user is asked with No as the default,
    ''' and anything other than Yes cancels through e.Cancel. For example, a prefecture whose rows
    ''' list regions 3 and 4, with region 5 selected, brings up the prompt.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)
        Dim zoneAreaString As String = _document.ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
        Dim areaSelectedZoneList As New SortedList(Of Integer, Integer)
        Dim fdata As New Belsara.FixedDataObjects.FixedDataStorage()
        Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = fdata.EnergySavingRegionSheet
        Dim row As Integer
        For row = 0 To sheet.MaxRows - 1
            If sheet(2, row).Text = zoneAreaString Then
                Dim areaSelectedZoneItem As Integer = CType(sheet(1, row).Value, Integer)
                If Not areaSelectedZoneList.ContainsKey(areaSelectedZoneItem) Then
                    areaSelectedZoneList.Add(areaSelectedZoneItem, areaSelectedZoneItem)
                End If
            End If
        Next
        sheet = Nothing
        ' The fixed data storage is disposed as soon as the sheet has been read, and the sheet
        ' reference is dropped before that.
        fdata.Dispose()
        fdata = Nothing

        ' No prompt is shown when no region is checked.
        If _areaCheckManager.CheckedItem IsNot Nothing Then
            Dim areaSelectItem As Integer = _areaCheckManager.CheckedItem.Tag
            If areaSelectedZoneList.ContainsKey(areaSelectItem) = False Then
                If (MessageBox.Show("建築物の所在地(" & zoneAreaString & ")からは選択できない地域区分が選択されています。" & vbCrLf & _
                            "このまま登録しますか?", Application.ProductName, MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then

                    e.Cancel = True
                    Return
                End If
            End If
        End If
    End Sub

End Class
End Namespace
