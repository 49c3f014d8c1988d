' Lays out the input blocks of a work page and collects its input controls. RefreshStatus reads
' the rank, credential, area and standard selections, clears or disables the fields that no longer
' apply, and builds a list of block panels. It then stacks those panels from top to bottom in the
' work area panel and hides every other "_block" panel. The region button opens a selection dialog
' and checks the matching area checkbox. InitializeInputControlsList gathers the input controls
' from the pages of the dummy tab control.
Imports System.Drawing.Printing
Imports Belsara
Imports Belsara.AST
Imports Belsara.FixedDataObjects
Imports Belsara.UserControlObjects
Imports System.ComponentModel


Namespace ZALLALOR

    Partial Public Class UnitThermalPrimaryEnergy
        Inherits UnitWorkPageFormBase

        ''' <summary>
        ''' Steuert die Sichtbarkeit der Eingabebereiche
        ''' </summary>
        Private Sub RefreshStatus()

            ' Returns at once during a page reset or initialization, so the layout is not rebuilt
            ' while the controls are still being filled.
            If PageResetting Or _pageInitializing Then Return

            Dim newRank As Integer
            Dim controlList As List(Of Control) = New List(Of Control)
            Dim y As Integer

            ' Rank 0 means no rank is selected. Otherwise the rank comes from the checked item's
            ' Tag, which must convert to an integer.
            newRank = 0
            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                newRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If

            ' The order in which panels are added to controlList is their top-to-bottom order on
            ' screen.
            controlList.Add(_blockCredentialPanel)

            ' When neither credential checkbox is checked, the dependent method checkboxes and the
            ' number are cleared, so no hidden values are kept.
            If Not (_credentialCheckBox.Checked OrElse _credentialPartCheckBox.Checked) Then
                _credentialMethodCheckBox1.Checked = False
                _credentialMethodCheckBox2.Checked = False
                _credentialMethodCheckBox3.Checked = False
                _credentialNumberTextBox.Text = ""
            End If

            controlList.Add(_blockRankPanel)

            ' Each GoTo Anpassung stops collecting panels. Only the panels gathered so far are
            ' shown, and every later panel is hidden. For example, with no rank selected, only the
            ' credential and rank panels remain.
            If _rankGroupCheckBox.CheckedItem Is Nothing Then
                GoTo Anpassung
            End If

            ' The area block appears only when _isOver221001 is False. In that case an area must
            ' be checked before any further block is shown.
            If Not _isOver221001 Then
                controlList.Add(_blockAreaPanel)
                If _areaCheckManager.CheckedItem Is Nothing Then
                    GoTo Anpassung
                End If
            End If

            If (_credentialMethodCheckBox1.Checked Or _credentialMethodCheckBox2.Checked And _credentialCheckBox.Checked) AndAlso Not _credentialPartCheckBox.Checked Then
                GoTo Anpassung
            End If

            ' The standard block needs a rank above 1 and the main credential checkbox unchecked.
            If newRank > 1 AndAlso Not _credentialCheckBox.Checked Then
                controlList.Add(_blockStandardPanel)

                If _newStandardCheckBox1.Checked Then
                    'Bauweise Neu für MFH, Neue Standards ab 01.02.2007
                    controlList.Add(_blockStd1Panel1)
                    controlList.Add(_blockStd1Panel2)
                    'Primärenergie nur für Zeitpunkt Bauantrag
                    If newRank = GetMaxRank(_root.ActiveDocument.Properties.TimingOfApplication) Then
                        _showPrimaryEnergyCheckBox.Enabled = True
                        _primaryEnergyTextBox.Enabled = _showPrimaryEnergyCheckBox.Checked
                        _primaryEnergyLabel.Enabled = _showPrimaryEnergyCheckBox.Checked
                    Else
                        _showPrimaryEnergyCheckBox.Enabled = False
                        _showPrimaryEnergyCheckBox.Checked = False
                        _primaryEnergyTextBox.Enabled = False
                        _primaryEnergyTextBox.Text = ""
                        _primaryEnergyLabel.Enabled = False
                    End If
                ElseIf _newStandardCheckBox2.Checked Then
                    '29.09.2014
                    _showPrimaryEnergyCheckBox.Enabled = False
                    _showPrimaryEnergyCheckBox.Checked = False
                    _primaryEnergyTextBox.Enabled = False
                    _primaryEnergyTextBox.Text = ""
                    _primaryEnergyLabel.Enabled = False
                    ' The second standard is valid for rank 4, or for rank 6 when _isOver221001 is
                    ' set. For any other rank it is unchecked, and the flag decides which panel is
                    ' used.
                    If newRank = 4 Then
                        If _isOver221001 Then
                            controlList.Add(_blockStd2Panel2)
                        Else
                            controlList.Add(_blockStd2Panel)
                        End If
                    ElseIf _isOver221001 AndAlso newRank = 6 Then
                        controlList.Add(_blockStd2Panel2)
                    Else
                        _newStandardCheckBox2.Checked = False
                    End If
                Else
                    _showPrimaryEnergyCheckBox.Enabled = False
                    _showPrimaryEnergyCheckBox.Checked = False
                    _primaryEnergyTextBox.Enabled = False
                    _primaryEnergyTextBox.Text = ""
                    _primaryEnergyLabel.Enabled = False

                End If
                ' The enabled state of the second standard follows the same rank rule as above.
                If newRank = 4 OrElse (_isOver221001 AndAlso newRank = 6) Then
                    _newStandardCheckBox2.Enabled = True
                Else
                    _newStandardCheckBox2.Enabled = False
                End If

            End If


Anpassung:
            SuspendLayout()
            _workAreaPanel.Refresh()

            y = 0

            ' Each panel is moved into the work area, stretched to its width and placed right
            ' below the previous one. With heights 40 and 60, the panels sit at y 0 and 40, y ends
            ' at 100 and the work area becomes 110 high.
            For Each Control As Control In controlList
                Control.Parent = _workAreaPanel
                Control.Visible = True
                Control.Location = New Point(0, y)
                Control.Width = _workAreaPanel.Width
                Control.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                y = Control.Bottom
            Next

            _workAreaPanel.Size = New Size(_workAreaPanel.Width, y + 10)

            ' Only Panel controls whose name contains "_block" and that are not in the list are
            ' hidden. Other children keep their visibility.
            For Each Control As Control In _workAreaPanel.Controls
                If TypeOf Control Is Panel AndAlso Control.Name.IndexOf("_block") >= 0 AndAlso Not controlList.Contains(Control) Then
                    Control.Visible = False
                End If
            Next

            ResumeLayout(True)

            ' The tab order is rebuilt because the set of visible panels has changed.
            InitializeTabIndex(Me)

        End Sub

        Private Sub _referZoneAreaButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referZoneAreaButton.Click
            ' The dialog is disposed at the end of the method whatever result it returns.
            Dim dialog As UnitThermal_EneSaveRegDialog = New UnitThermal_EneSaveRegDialog(_root)
            Dim result As DialogResult

            result = dialog.ShowDialog(Me)

            If result = DialogResult.OK Then
                Dim energySavingRegionKey As EnergySavingRegionType.Keys
                Dim rank As Integer
                Dim energyControl As Control
                Dim controlName As String
                energySavingRegionKey = dialog.GetKey()


                rank = 0
                If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                    rank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
                End If

                '29.08.2017
                controlName = "_areaCheckBox" + CInt(energySavingRegionKey).ToString()
                energyControl = GetControlByName(controlName)
                If energyControl IsNot Nothing AndAlso TypeOf energyControl Is CheckBox Then
                    CType(energyControl, CheckBox).Checked = True
                End If

            End If

            dialog.Dispose()

        End Sub

        ''' <summary>
        ''' Fills InputControls with the text, combo, check, radio, numeric and sheet controls found
        ''' on every page of _dummyTabControl, as returned by GetAllControls.
        ''' </summary>
        Public Overrides Sub InitializeInputControlsList(ByVal container As Control)
            'Determine all controls at first level which are valid input type

            Dim controlsInTab As Control()
            Dim ctl As Control

            Dim _tabPage As TabPage

            For Each _tabPage In _dummyTabControl.TabPages
                controlsInTab = GetAllControls(_tabPage)
                For Each ctl In controlsInTab
                    If TypeOf (ctl) Is TextBox _
                        Or TypeOf (ctl) Is ComboBox _
                        Or TypeOf (ctl) Is CheckBox _
                        Or TypeOf (ctl) Is RadioButton _
                        Or TypeOf (ctl) Is NumericUpDown _
                        Or TypeOf (ctl) Is GrapeCity.Win.ElTabelleSheet.Sheet Then

                        ' Controls whose names start with "_description" are skipped. The Contains
                        ' check prevents duplicate entries when this method runs more than once.
                        If Not ctl.Name.StartsWith("_description") AndAlso Not InputControls.Contains(ctl) Then
                            InputControls.Add(ctl)
                        End If

                    End If
                Next
            Next


        End Sub


    End Class

End Namespace
