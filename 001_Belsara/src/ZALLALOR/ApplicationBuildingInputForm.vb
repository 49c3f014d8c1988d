' Handles input on the building-details page of an application: choosing a structure narrows a
' second construction combo box, combo boxes get keyboard shortcuts, and address text boxes are
' held to a byte limit. When the container's menu button is pressed, the override checks required
' and related fields and sets cancel to keep the user on the page. Separately, the
' BeforeMenuButtonClick handler re-runs the address byte check on whichever address box has focus.
Imports Belsara.Utilitys
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class ApplicationBuilding
    Inherits WorkPageFormBase

    ''' <summary>
    ''' Rebuilds _aPartOf so it only holds detail types from a different family than the chosen
    ''' structure. Each key maps to 鉄筋 (RC and SRC keys), 鉄骨 (S keys) or 木造 (wood keys). For
    ''' example, choosing Ｓ造_一般 maps to 鉄骨, so both Ｓ造 items are left out and the RC, SRC and wood
    ''' items remain.
    ''' </summary>
    Private Sub _structure_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _structure.SelectedIndexChanged
        If _structure.SelectedIndex > -1 Then
            ' Clears the old selection before the list is rebuilt, so no item stays selected from
            ' the previous contents.
            _aPartOf.SelectedIndex = -1
            Dim SelectedItemTypeKey As ConstructionTypeKeys = ConstructionTypeKeys.None
            Select Case DirectCast(_structure.SelectedItem, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)).Key
                Case ConstructionDetailTypeKeys.ＲＣ造_一般, ConstructionDetailTypeKeys.ＲＣ造_プレハブ, ConstructionDetailTypeKeys.ＳＲＣ造
                    SelectedItemTypeKey = ConstructionTypeKeys.鉄筋
                Case ConstructionDetailTypeKeys.Ｓ造_一般, ConstructionDetailTypeKeys.Ｓ造_プレハブ
                    SelectedItemTypeKey = ConstructionTypeKeys.鉄骨
                Case ConstructionDetailTypeKeys.木造_在来工法, ConstructionDetailTypeKeys.木造_２Ｘ４, ConstructionDetailTypeKeys.木造_プレハブ
                    SelectedItemTypeKey = ConstructionTypeKeys.木造
            End Select
            With _aPartOf.Items
                .Clear()
                ' The same family mapping as above is applied to every fixed detail type, and only
                ' items whose family differs are added.
                For Each _item As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys) In FixedDatas.ConstructionDetailTypes
                    Dim CurrentTypeKey As ConstructionTypeKeys
                    Select Case _item.Key
                        Case ConstructionDetailTypeKeys.ＲＣ造_一般, ConstructionDetailTypeKeys.ＲＣ造_プレハブ, ConstructionDetailTypeKeys.ＳＲＣ造
                            CurrentTypeKey = ConstructionTypeKeys.鉄筋
                        Case ConstructionDetailTypeKeys.Ｓ造_一般, ConstructionDetailTypeKeys.Ｓ造_プレハブ
                            CurrentTypeKey = ConstructionTypeKeys.鉄骨
                        Case ConstructionDetailTypeKeys.木造_在来工法, ConstructionDetailTypeKeys.木造_２Ｘ４, ConstructionDetailTypeKeys.木造_プレハブ
                            CurrentTypeKey = ConstructionTypeKeys.木造
                    End Select
                    If SelectedItemTypeKey <> CurrentTypeKey Then .Add(_item)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shared by four combo boxes: Delete clears the selection, and Enter sends a Tab so focus
    ''' moves to the next control as if Tab were pressed.
    ''' </summary>
    Private Sub combo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _aPartOf.KeyDown, _structure.KeyDown, _adressPref.KeyDown, _displayPref.KeyDown
        Dim t As ComboBox = DirectCast(sender, ComboBox)
        Select Case e.KeyCode
            Case Keys.Delete
                t.SelectedIndex = -1
            Case Keys.Enter
                SendKeys.SendWait("{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' Runs only for the 申請書_建築物に関する事項 page. Setting cancel to True keeps the user on this page.
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        Dim _wp As WorkPage = Me._root.ActiveDocument.ActiveWorkPage
        If _wp.Key <> WorkPageKeys.申請書_建築物に関する事項 Then Exit Sub

        Dim _validateControl As Control = Nothing
        Dim ControlName As String = ""
        Dim ItemText As String

        ' A numeric value of zero counts as empty, so "0" is reported as missing just like blank
        ' text.
        ItemText = _targetAmount.Text.Trim
        If IsNumeric(ItemText) Then If CType(ItemText, Double) = 0 Then ItemText = ""
        If ItemText = "" Then
            ' Each missing field overwrites _validateControl, so the last missing one gets focus,
            ' while ControlName collects every missing field's label.
            _validateControl = _targetAmount
            ' In 変更 project mode the label names the changed target instead.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                ControlName += "変更後評価対象住戸"
            Else
                ControlName += "評価対象住戸"
            End If
        End If

        ItemText = _upperFloor.Text.Trim
        If IsNumeric(ItemText) Then If CType(ItemText, Double) = 0 Then ItemText = ""
        If ItemText = "" Then
            _validateControl = _upperFloor
            ControlName += (If(ControlName.Trim = "", "", "、")) + "階数"
        End If

        ItemText = _structure.Text.Trim
        If IsNumeric(ItemText) Then If CType(ItemText, Double) = 0 Then ItemText = ""
        ' Structure is decided by SelectedIndex, and index 0 is treated as not chosen along with
        ' -1.
        If _structure.SelectedIndex <= 0 Then
            _validateControl = _structure
            ControlName += (If(ControlName.Trim = "", "", "、")) + "構造"
        End If

        ControlName = ((If(ControlName.Trim = "", "", "　(")) + ControlName) + (If(ControlName.Trim = "", "", " )"))

        If _validateControl IsNot Nothing Then
            _validateControl.Focus()
            Dim msg As String = "建築物に関する事項の入力が完了していません。"
            msg += vbCrLf + ControlName
            msg += vbCrLf + vbCrLf + "画面を切りかえますか？"
            ' Yes lets the page switch go ahead even with missing fields; No cancels it.
            Dim fc As DialogResult = MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If fc = Windows.Forms.DialogResult.No Then
                cancel = True
                Exit Sub
            End If
        Else

            ' The cross-field checks below run only when no required field is missing, and each
            ' one stops at the first failure.
            If IsNumeric(_unitAmount.Text) And IsNumeric(_targetAmount.Text) Then
                ' If the target unit count exceeds the building's total units, the target is
                ' cleared, refocused and the switch is cancelled.
                If CType(_unitAmount.Text, Integer) < CType(_targetAmount.Text, Integer) Then
                    _targetAmount.Text = ""
                    MessageBox.Show("評価対象住戸が建物全体住戸数を超えています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _targetAmount.Focus()
                    cancel = True
                    Exit Sub
                End If
            End If

            If IsNumeric(_upperFloor.Text) And IsNumeric(_lowerFloor.Text) Then
                ' If the basement floor count is larger than the above-ground count, the basement
                ' value is cleared.
                If CType(_upperFloor.Text, Integer) < CType(_lowerFloor.Text, Integer) Then
                    _lowerFloor.Text = ""
                    MessageBox.Show("地下階数が地上階数を超えています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _lowerFloor.Focus()
                    cancel = True
                    Exit Sub
                End If
            End If

            If IsNumeric(_tatalHeight.Text) And IsNumeric(_caughtHeight.Text) Then
                ' Heights are compared as Single so decimals are allowed; here the value is not
                ' cleared, only focused.
                If CType(_tatalHeight.Text, Single) < CType(_caughtHeight.Text, Single) Then
                    MessageBox.Show("最高の軒の高さが最高の高さを超えています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    _caughtHeight.Focus()
                    cancel = True
                    Exit Sub
                End If
            End If

            ' The remarks choice is required only when the long-term-use entry exists, long-term-use
            ' confirmation is needed, the application is at completion or later, and neither
            ' checkbox is ticked.
            If _document.ApplicationSummary.DataDictionary.ContainsKey(CInt(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)) AndAlso _
                _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso _
                _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.完成時申請 AndAlso _
                Not _areaOwnedHouseCheckBox.Checked AndAlso _
                Not _noAreaOwnedHouseCheckBox.Checked Then
                Dim title As String = "必須項目未選択エラー"
                Dim message As String = "12.備考の区分所有住宅の該当の有無を選択してください。"
                MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cancel = True
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Measures the text with ZALLALORConstants.LenB and compares it to MaxLength as a byte limit.
    ''' The message names the field by which box sent it. The text is then cut to MaxLength bytes by
    ''' ByteCutString.
    ''' </summary>
    Private Sub OnAddressTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _txbox As TextBox = DirectCast(sender, TextBox)
        If ZALLALORConstants.LenB(_txbox.Text) > _txbox.MaxLength Then
            Dim _message As String = ""
            ' Street address and display address boxes share a label, so either box of a pair
            ' gives the same field name.
            If sender Is _adressCity Or sender Is _displayCity Then
                _message = "市区群"
            ElseIf sender Is _adressTown Or sender Is _displayTown Then
                _message = "区町村"
            ElseIf sender Is _adressNumber Or sender Is _displayNumber Then
                _message = "番地"
            End If
            MessageBox.Show(_txbox.Text + ControlChars.CrLf + ControlChars.CrLf + _message + "は、" + _txbox.MaxLength.ToString + "バイト以内で入力してください。" + ControlChars.CrLf + "※超過分は切り捨てられます。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            _txbox.Text = ZALLALORConstants.ByteCutString(_txbox.Text, _txbox.MaxLength)
        End If
    End Sub

    ''' <summary>
    ''' Applies the byte-limit check directly to the focused address box. Text still being edited is
    ''' checked when a menu button is pressed, without relying on that box's Validated event.
    ''' </summary>
    Private Sub OnContainerForm_BeforeButtonClicked() Handles _containerForm.BeforeMenuButtonClick
        If Me.ActiveControl IsNot Nothing AndAlso (Me.ActiveControl Is _adressCity Or Me.ActiveControl Is _adressTown Or Me.ActiveControl Is _adressNumber Or Me.ActiveControl Is _displayCity Or Me.ActiveControl Is _displayTown Or Me.ActiveControl Is _displayNumber) Then
            OnAddressTextBox_Validated(Me.ActiveControl, New System.EventArgs)
        End If
    End Sub

End Class
End Namespace
