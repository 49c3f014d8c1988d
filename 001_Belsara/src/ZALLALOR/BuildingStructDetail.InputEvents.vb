' Event handlers for the building structure detail input form. Tab and Shift+Tab from the controls
' around the pile sheet set _initializeSheetPositionMode (1 forward, 2 backward) before focusing
' the sheet. Some checkboxes are mirrored onto a description checkbox, and comboboxes highlight
' the Label stored in their Tag while focused. Enter in a combobox first runs its selection
' handler, then moves focus on. Mode checkboxes enable their paired textbox. On load the form
' subscribes to the 住棟 container form's BeforeMenuButtonClick.
Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits ZALLALOR.BuildingWorkPageFormBase

    ''' <summary>
    ''' Shift+Tab out of this checkbox enters the pile sheet from the back, recorded as mode 2.
    ''' </summary>
    Private Sub _descriptionCheckBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _descriptionCheckBox5.KeyDown
        If e.KeyCode = Keys.Tab AndAlso e.Shift Then
            _initializeSheetPositionMode = 2
            _pileSheet.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Plain Tab from this checkbox enters the pile sheet from the front, recorded as mode 1.
    ''' </summary>
    Private Sub _pileFoundationMethodCheckBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _pileFoundationMethodCheckBox2.KeyDown
        If e.KeyCode = Keys.Tab AndAlso Not e.Shift Then
            _initializeSheetPositionMode = 1
            _pileSheet.Focus()
        End If
    End Sub

    Private Sub BuildingWorkPageFormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Looks up the 住棟 container's form afresh on every load and adds a handler each time the
        ' event fires.
        _containerForm = _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住棟).ContainerForm
        AddHandler _containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
    End Sub

    ''' <summary>
    ''' Either of the two handled checkboxes copies its new state onto description checkbox 4, so
    ''' the last change wins: unchecking one clears box 4 even while the other is still checked.
    ''' </summary>
    Private Sub _isolationH12SubCheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _isolationH12SubCheckBox1.CheckedChanged, _otherCalcMethodMinisterCheckBox.CheckedChanged
        Dim senderCheckBox As CheckBox = DirectCast(sender, CheckBox)
        If senderCheckBox.Checked Then
            If Not _descriptionCheckBox4.Checked Then
                _descriptionCheckBox4.Checked = True
            End If
        Else
            If _descriptionCheckBox4.Checked Then
                _descriptionCheckBox4.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mirroring as above for the snow and wind rank checkboxes onto description checkbox 10.
    ''' </summary>
    Private Sub _isolationCredentialWindSnow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _isolationRankSnowCheckBox1.CheckedChanged, _isolationRankWindCheckBox1.CheckedChanged
        Dim senderCheckBox As CheckBox = DirectCast(sender, CheckBox)
        If senderCheckBox.Checked Then
            If Not _descriptionCheckBox10.Checked Then
                _descriptionCheckBox10.Checked = True
            End If
        Else
            If _descriptionCheckBox10.Checked Then
                _descriptionCheckBox10.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combobox's Tag may hold its caption Label; while focused, that label is drawn bold in
    ''' the highlight colour, and LostFocus restores it. A Tag that is not a Label is ignored.
    ''' </summary>
    Private Sub ComboBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groundImproveComboBox2.GotFocus, _groundSurveyMethodComboBox2.GotFocus, _groundImproveComboBox1.GotFocus, _groundSurveyMethodComboBox1.GotFocus, _improveMethodComboBox2.GotFocus, _improveMethodComboBox1.GotFocus
        Dim senderComboBox As ComboBox = DirectCast(sender, ComboBox)
        If senderComboBox.Tag IsNot Nothing AndAlso TypeOf senderComboBox.Tag Is Label Then
            Dim tagLabel As Label = DirectCast(senderComboBox.Tag, Label)
            tagLabel.ForeColor = SystemColors.Highlight
            tagLabel.Font = New Font(tagLabel.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub ComboBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groundImproveComboBox2.LostFocus, _groundSurveyMethodComboBox2.LostFocus, _groundImproveComboBox1.LostFocus, _groundSurveyMethodComboBox1.LostFocus, _improveMethodComboBox2.LostFocus, _improveMethodComboBox1.LostFocus
        Dim senderComboBox As ComboBox = DirectCast(sender, ComboBox)
        If senderComboBox.Tag IsNot Nothing AndAlso TypeOf senderComboBox.Tag Is Label Then
            Dim tagLabel As Label = DirectCast(senderComboBox.Tag, Label)
            tagLabel.ForeColor = SystemColors.ControlText
            tagLabel.Font = New Font(tagLabel.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Enter applies the same handler a selection change would, then moves focus to the paired
    ''' textbox if it is enabled, otherwise to the next control. For example, Enter on
    ''' _groundImproveComboBox1 with _groundImproveTextBox1 disabled focuses
    ''' _groundImproveComboBox2.
    ''' </summary>
    Private Sub ComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _groundImproveComboBox2.KeyDown, _groundSurveyMethodComboBox2.KeyDown, _groundImproveComboBox1.KeyDown, _groundSurveyMethodComboBox1.KeyDown, _improveMethodComboBox2.KeyDown, _improveMethodComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim nextControl As Control
            Dim nextTextBox As TextBox = Nothing
            nextControl = Nothing
            If sender Is _groundImproveComboBox1 OrElse sender Is _groundImproveComboBox2 Then
                OnImproveMethodComboBox_SelectedIndexChanged(sender, New EventArgs())
                If sender Is _groundImproveComboBox1 Then
                    nextTextBox = _groundImproveTextBox1
                    nextControl = _groundImproveComboBox2
                Else
                    nextTextBox = _groundImproveTextBox2
                    nextControl = _structureMethodCheckBox1
                End If
            ElseIf sender Is _improveMethodComboBox1 OrElse sender Is _improveMethodComboBox2 Then
                OnImproveMethodComboBox_SelectedIndexChanged(sender, New EventArgs())
                If sender Is _improveMethodComboBox1 Then
                    nextTextBox = _improveMethodTextBox1
                    nextControl = _improveMethodComboBox2
                Else
                    nextTextBox = _improveMethodTextBox2
                    nextControl = _improveStructureMethodCheckBox1
                End If
            Else
                ' Only the two survey method comboboxes reach this branch, because the Handles
                ' clause lists exactly six comboboxes.
                OnSurveyMethodComboBox_SelectedIndexChanged(sender, New EventArgs())
                If sender Is _groundSurveyMethodComboBox1 Then
                    nextTextBox = _groundSurveyMethodTextBox1
                    nextControl = _groundSurveyMethodComboBox2
                ElseIf sender Is _groundSurveyMethodComboBox2 Then
                    nextTextBox = _groundSurveyMethodTextBox2
                    nextControl = _groundImproveComboBox1
                End If
            End If
            ' A disabled paired textbox is skipped so focus does not land on a control that cannot
            ' take input.
            If nextTextBox IsNot Nothing AndAlso nextTextBox.Enabled Then
                nextTextBox.Focus()
            ElseIf nextControl IsNot Nothing Then
                nextControl.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking a mode checkbox enables its textbox; unchecking disables it and empties its text so
    ''' no stale value remains. targetTextBox is always set, as only the two listed checkboxes raise
    ''' this event.
    ''' </summary>
    Private Sub _improveModeCheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _improveModeCheckBox1.CheckedChanged, _improveModeCheckBox2.CheckedChanged
        Dim isEnabled As Boolean = False
        Dim targetTextBox As TextBox = Nothing
        isEnabled = DirectCast(sender, CheckBox).Checked
        If sender Is _improveModeCheckBox1 Then
            targetTextBox = _improveModeTextBox1
        ElseIf sender Is _improveModeCheckBox2 Then
            targetTextBox = _improveModeTextBox2
        End If
        targetTextBox.Enabled = isEnabled
        If Not isEnabled Then
            targetTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Column indices of the minimum and maximum value columns.
    ''' </summary>
    Private Enum ColumnKeys
        最小値 = 0
        最大値 = 1
    End Enum

    Public Delegate Sub MinisterCheckedChangedEventHandler(ByVal [checked] As Boolean)

    ''' <summary>
    ''' Row indices for the pile diameters at head, shaft and tip, and for pile length.
    ''' </summary>
    Private Enum RowKeys
        杭径_杭頭部 = 0
        杭径_軸部 = 1
        杭径_先端部 = 2
        杭長 = 3
    End Enum

End Class
End Namespace
