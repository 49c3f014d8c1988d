' Builds and configures the text boxes of the liquefaction work page. MakeTextBoxList gathers
' every text box inside the work area's group boxes into _textBoxList, numbered from 1 in
' top-to-bottom order. InitializeTextBoxes and SetTextBoxRightButton then walk that list, so it
' must be built first. InitializeTextBoxes sets each box's byte limit and tags it with an
' LqDataKey. SetTextBoxRightButton adds a "..." button that opens an input dialog titled from that
' tag, and TextBoxes_ValueChanged trims text that exceeds the limit.
Imports Belsara.CommonDataObjects
Imports Belsara.DialogObjects
Imports Belsara.BasicObjects

Namespace ZALLALOR
Partial Public Class ApplicationLiquefaction
    Inherits WorkPageFormBase


    ''' <summary>
    ''' Group boxes are keyed by their Top and text boxes by their Top within each group, so
    ''' SortedList.Add throws if two group boxes holding text boxes, or two boxes in one group,
    ''' share a Top.
    ''' </summary>
    Private Sub MakeTextBoxList()

        Dim _groupBoxControlList As SortedList(Of Integer, SortedList(Of Integer, TextBox)) _
         = New SortedList(Of Integer, SortedList(Of Integer, TextBox))

        For Each _controls As Control In _workAreaPanel.Controls
            If TypeOf _controls Is GroupBox Then
                Dim _gBox As GroupBox = DirectCast(_controls, GroupBox)
                AddHandler _gBox.Click, AddressOf DoScroll

                Dim _tdict As SortedList(Of Integer, TextBox) = New SortedList(Of Integer, TextBox)
                For Each _textBoxes As Control In _gBox.Controls
                    If TypeOf _textBoxes Is TextBox Then
                        Dim _textBox As TextBox = DirectCast(_textBoxes, TextBox)
                        _tdict.Add(_textBox.Top, _textBox)
                    End If
                Next

                If _tdict.Count > 0 Then _groupBoxControlList.Add(_gBox.Top, _tdict)
            End If
        Next
        ' Flattens the groups in ascending Top order, numbering boxes consecutively: groups at Top
        ' 10 (boxes at 20 and 50) and Top 200 (box at 30) give keys 1, 2 and 3.
        _textBoxList = New SortedList(Of Integer, TextBox)

        Dim _key As Integer = 1

        For Each _serialTextBox As KeyValuePair(Of Integer, SortedList(Of Integer, TextBox)) In _groupBoxControlList
            For Each _sTextBox As KeyValuePair(Of Integer, TextBox) In _serialTextBox.Value
                _textBoxList.Add(_key, _sTextBox.Value)
                _key += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Expects MakeTextBoxList to have filled _textBoxList already.
    ''' </summary>
    Private Sub InitializeTextBoxes()

        For Each _xTextBox As KeyValuePair(Of Integer, TextBox) In _textBoxList

            ' Select Case True takes the first case that holds, so order matters: a name
            ' containing both "Remarks" and "_groundExp" gets _memoBytes, not _textBytes_2.
            Select Case True
                Case _xTextBox.Value.Name.Contains("Remarks")
                    _xTextBox.Value.MaxLength = _memoBytes
                Case _xTextBox.Value.Name.Contains("WorksPlan") _
                     OrElse _xTextBox.Value.Name.Contains("WorksName") _
                     OrElse _xTextBox.Value.Name.Contains("WorksTime") _
                     OrElse _xTextBox.Value.Name.Contains("WorksContents")
                    _xTextBox.Value.MaxLength = _textBytes_3
                Case _xTextBox.Value.Name.Contains("_groundExp")
                    _xTextBox.Value.MaxLength = _textBytes_2
                Case _xTextBox.Value Is _otherHistoryTextBox
                    _xTextBox.Value.MaxLength = _otherHistBytes
                Case _xTextBox.Value Is _liquefyIndexTextBox
                    _xTextBox.Value.MaxLength = _indexBytes
                Case _xTextBox.Value Is _globalMemoTextBox
                    _xTextBox.Value.MaxLength = _grobalMemoBytes
                Case Else
                    _xTextBox.Value.MaxLength = _textBytes_1
            End Select

        Next

        ' These tags are read back by TextBoxRightButton_click, which casts them to LqDataKey to
        ' look up the dialog title, so every box reachable by a "..." button needs one.
        _liquefyInformationTextBox.Tag = AboutLiquefaction.LqDataKey.液状化マップ_表記
        _mapRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.液状化マップ_備考
        _histroryRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.液状化履歴_備考
        _landClassNameTextBox.Tag = AboutLiquefaction.LqDataKey.地形分類_名称
        _landClassRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.地形分類_備考
        _otherHistoryTextBox.Tag = AboutLiquefaction.LqDataKey.土地利用履歴_その他
        _otherHistoryRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.土地利用履歴_備考
        _groundExpMethodTextBox.Tag = AboutLiquefaction.LqDataKey.敷地地盤調査_方法
        _groundExpSpecTextBox.Tag = AboutLiquefaction.LqDataKey.敷地地盤調査_仕様
        _groundExpRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.敷地地盤調査_備考
        _waterLevelTextBox.Tag = AboutLiquefaction.LqDataKey.地下水位_水位
        _waterLevelMesMethodTextBox.Tag = AboutLiquefaction.LqDataKey.地下水位_方法
        _waterLevelRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.地下水位_備考
        _liquefyIndexTextBox.Tag = AboutLiquefaction.LqDataKey.調査指標_備考
        _residentialLotsRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.宅地造成工事_備考
        _relatedWorksPlanTextBox.Tag = AboutLiquefaction.LqDataKey.地盤工事_分類
        _relatedWorksNameTextBox.Tag = AboutLiquefaction.LqDataKey.地盤工事_名称
        _relatedWorksContentsTextBox.Tag = AboutLiquefaction.LqDataKey.地盤工事_内容
        _relatedWorksRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.地盤工事_備考
        _otherWorksPlanTextBox.Tag = AboutLiquefaction.LqDataKey.その他工事_分類
        _otherWorksNameTextBox.Tag = AboutLiquefaction.LqDataKey.その他工事_名称
        _otherWorksContentsTextBox.Tag = AboutLiquefaction.LqDataKey.その他工事_内容
        _otherWorksRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.その他工事_備考
        _baseWorksPlanTextBox.Tag = AboutLiquefaction.LqDataKey.基礎工事_分類
        _baseWorksNameTextBox.Tag = AboutLiquefaction.LqDataKey.基礎工事_名称
        _baseWorksContentsTextBox.Tag = AboutLiquefaction.LqDataKey.基礎工事_内容
        _baseWorksRemarksTextBox.Tag = AboutLiquefaction.LqDataKey.基礎工事_備考
        _globalMemoTextBox.Tag = AboutLiquefaction.LqDataKey.備考

    End Sub

    ''' <summary>
    ''' Calling this again would shrink the boxes by another 20 pixels and add a second button to
    ''' each, because nothing here checks for earlier calls.
    ''' </summary>
    Private Sub SetTextBoxRightButton()
        For Each _xTextBox As TextBox In _textBoxList.Values

            ' The length handler goes on every box, including the WorksTime boxes that the next
            ' line exempts from getting a button.
            AddHandler _xTextBox.TextChanged, AddressOf TextBoxes_ValueChanged

            If _xTextBox.Name.Contains("WorksTime") Then Continue For

            Dim _xbottom As Integer = _xTextBox.Bottom
            ' The right edge is read before the width is reduced, so the 20x20 button fills
            ' exactly the strip the box gives up, aligned to its bottom.
            Dim _xright As Integer = _xTextBox.Right - 20
            _xTextBox.Width -= 20

            Dim _xbutton As Button = New Button
            With _xbutton
                .Height = 20
                .Width = 20
                .Top = _xbottom - 20
                .Left = _xright
                .Text = "..."
                ' The button's Tag holds its text box; the click handler and the other-history
                ' checkbox handler both find the box through it.
                .Tag = _xTextBox
                .TextAlign = ContentAlignment.BottomCenter
                .TabStop = False
            End With
            _xTextBox.Parent.Controls.Add(_xbutton)

            AddHandler _xbutton.Click, AddressOf TextBoxRightButton_click

        Next

    End Sub

    ''' <summary>
    ''' For each group box, hides both attachment checkboxes, then closes the gap they leave.
    ''' </summary>
    Private Sub HideMaterialsCheckBoxes()

        For Each _controls As Control In _workAreaPanel.Controls

            If TypeOf _controls Is GroupBox Then
                Dim _areaTop As Integer = 0
                Dim _heigth As Integer = 0

                For Each _controlM As Control In _controls.Controls
                    If TypeOf _controlM Is CheckBox Then
                        If _controlM.Text = "添付資料あり" OrElse _controlM.Text = "添付資料なし" Then
                            _controlM.Visible = False
                            ' Only the first matching checkbox in Controls order is recorded; zero
                            ' serves as "not found", so a checkbox at Top 0 would not trigger the
                            ' move below.
                            If _areaTop = 0 Then
                                _areaTop = _controlM.Top
                                _heigth = _controlM.Height
                            End If
                        End If
                    End If
                Next

                If _areaTop > 0 Then
                    ' Moves only the first Remarks text box (or the liquefaction index box) up to
                    ' the hidden checkbox's position, then shortens the group box by that
                    ' checkbox's height.
                    For Each _control As Control In _controls.Controls
                        If (TypeOf _control Is TextBox _
                               AndAlso _control.Name.Contains("Remarks")) _
                               OrElse _control Is _liquefyIndexTextBox Then
                            _control.Top = _areaTop
                            _controls.Height -= _heigth
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

    End Sub

    Private Sub _otherHistoryCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _otherHistoryCheckBox.CheckedChanged

        If _otherHistoryCheckBox.Checked = True Then
            _otherHistoryTextBox.Enabled = True
        Else
            ' Unchecking both disables the box and clears its text, so no stale "other" entry
            ' remains.
            _otherHistoryTextBox.Enabled = False
            _otherHistoryTextBox.Text = ""
        End If

        ' Finds the "..." button by its Tag pointing at this box and gives it the same enabled
        ' state, so the dialog cannot edit a disabled box.
        For Each _objects As Control In _otherHistorysGroupBox.Controls
            If TypeOf _objects Is Button Then
                If _objects.Tag Is _otherHistoryTextBox Then
                    _objects.Enabled = _otherHistoryTextBox.Enabled
                End If
            End If
        Next
    End Sub

    Private Sub TextBoxRightButton_click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is Button Then
            Dim _button As Button = DirectCast(sender, Button)
            If Not _button.Tag Is Nothing AndAlso TypeOf _button.Tag Is TextBox Then

                Dim _textBox As TextBox = DirectCast(_button.Tag, TextBox)
                ' The dialog receives the text box itself, and Using disposes it after the modal
                ' ShowDialog returns.
                Using _dlg As LiquefactionTextInputDialog = _
                    New LiquefactionTextInputDialog(_root, _textBox)
                _dlg.TitleText = AboutLiquefaction.GetSectionName(CType(_textBox.Tag, AboutLiquefaction.LqDataKey))
                _dlg.StartPosition = FormStartPosition.CenterParent
                _dlg.ShowDialog()
                End Using
            End If
        End If

    End Sub

    Private Sub TextBoxes_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _textBox As TextBox = DirectCast(sender, TextBox)
        Dim _maxLength As Integer = _textBox.MaxLength
        ' A limit of Int16.MaxValue (32767, the TextBox default) or more is treated as unlimited
        ' and never trimmed.
        If _maxLength >= Int16.MaxValue Then Exit Sub
        ' The limit is compared with LenB of the text rather than with its character count.
        Dim _currentLength As Integer = LenB(_textBox.Text)

        If Not _currentLength <= _maxLength Then
            Dim _buffer As String = _textBox.Text
            ' Drops one trailing character at a time until the LenB measure fits. With a limit of
            ' 10 and six characters each measured as 2, the measure is 12, so one character is
            ' dropped, leaving 10.
            Do Until LenB(_buffer) <= _maxLength
                _buffer = Mid(_buffer, 1, _buffer.Length - 1)
            Loop
            ' Assigning Text raises TextChanged again, and that nested call finds the text within
            ' the limit and does nothing.
            _textBox.Text = _buffer
            ' The caret index is the byte limit, not a character count. In the example above, 10
            ' is larger than the 5 remaining characters.
            _textBox.SelectionStart = _maxLength
        End If

    End Sub

    ''' <summary>
    ''' Wired to every group box's Click in MakeTextBoxList, so clicking a group box's background
    ''' moves focus to the work area panel.
    ''' </summary>
    Private Sub DoScroll(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ActiveControl = _workAreaPanel
    End Sub

End Class
End Namespace
