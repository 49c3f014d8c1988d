' A work page for viewing and editing the construction outline section of the active document. The
' constructor sets up the inspection-timing drop-down in the sheet and takes the organization
' number and name from the document or the app configuration. RefreshPage copies the section's
' stored strings into the controls, parsing dates and skipping any that fall outside a control's
' range, then tints fields whose text InstrExternalStr flags. StorePage clears the section, puts
' back two values this page does not edit, and writes every control back as text. The issue number
' is built in StorePage from _organizerNumber and split apart again in RefreshPage.
Option Strict On

Namespace ZALLALOR
Partial Public Class ApplicationConstructionOutline
    Inherits WorkPageFormBase

    ''' <summary>
    ''' Parameterless constructor for the forms designer; it runs none of the document-dependent
    ''' setup below.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reads _root after the base constructor has run, so the base must have stored it;
    ''' ActiveDocument and AppConfig are dereferenced without checks.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        InitializeControlDesignSettings(Me)

        ' Sets x to the label's negative width, e.g. width 50 gives x = -50, so the label sits
        ' just past the left edge and stays on the form without being seen.
        _dummyLabel.Location = New System.Drawing.Point(-_dummyLabel.Width, _dummyLabel.Top)

        _workAreaPanel.Dock = DockStyle.Fill

        With _mainSheet
            ' One editor instance is shared by every row of the timing column.
            Dim CBE As New GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor
            With CBE.Items
                .Add("基礎配筋工事の完了時")                       '１
                .Add("2階床の躯体工事の完了時")
                .Add("10階床の躯体工事の完了時")
                .Add("17階床の躯体工事の完了時")
                .Add("24階床の躯体工事の完了時")
                .Add("31階床の躯体工事の完了時")
                .Add("下地張りの直前の工事の完了時")
                .Add("屋根工事の完了時")
                .Add("竣工時")
                .Add("居室内装仕上げ工事の完了後")                'J
                .Add("躯体工事の完了時（階数が3以下）")           'K
            End With
            ' Makes the drop-down tall enough for all 11 entries, so it never scrolls.
            CBE.MaxDropDownItems = CBE.Items.Count

            ' Covers every sheet row up to MaxRows, while RefreshPage and StorePage only touch
            ' rows 0 to 29.
            For I As Integer = 0 To .MaxRows - 1
                .Item(ColumnKeys.検査時期, I).Editor = CBE
            Next I
        End With


        Dim sName As String = ""

        ' The document's number wins; the app configuration is used only when it is empty. Length
        ' is called on it, so it must not be Nothing.
        _organizerNumber = _root.ActiveDocument.Properties.EvaluationOrganizationNumber
        If _organizerNumber.Length = 0 Then
            _organizerNumber = _root.AppConfig.EvaluationOrganizationNumber
        End If
        ' Replace swaps every "019" in the label text for the organization number.
        _HIssue.Text = Replace(_HIssue.Text, "019", _organizerNumber)

        sName = _root.AppConfig.EvaluationOrganizationName

        ' The configured name is added as a choice to both issuer combos; the user can still type
        ' another value.
        _issueBody.Items.Add(sName)
        _verifiedComboBox.Items.Add(sName)

        Me.InitializeTabIndex(Me)
    End Sub

#Region "Public Properties"
    Public ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

#End Region
#Region "Refresh & Store"
#Region "Refresh"
    ''' <summary>
    ''' Loads the construction outline section into the controls; StorePage writes the same keys
    ''' back in the same formats.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        With _document.ApplicationConstructionOutline
            Dim aryNumber() As String
            Dim sTemp As String
            '交付番号上を"-"で分割する。
            aryNumber = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号上).Split("-"c)
            ' For "123-45-6-1-2-" the split gives 123, 45, 6, 1, 2 and an empty string, so box 2
            ' gets "45" and box 3 gets "6". With fewer parts the boxes keep their previous text.
            ' Element 0 is not shown, because StorePage rebuilds it from _organizerNumber.
            If aryNumber.Length >= 2 Then
                '２つめの要素を入れる
                _issueNumber2.Text = aryNumber(1)
            End If
            If aryNumber.Length >= 3 Then
                '３つめの要素を入れる
                _issueNumber3.Text = aryNumber(2)
            End If

            _issueBranchFrom.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下開始)
            _issueBranchTo.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下終了)
            sTemp = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号年月日)
            ' An empty or unparsable date leaves the control's current value unchanged.
            If sTemp.Length > 0 Then
                Dim dTemp As Date = Nothing
                If Date.TryParse(sTemp, dTemp) Then _issueDate.Value = dTemp
            End If
            _issueBody.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者)
            _issueBodyName.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者代表)

            _unitAmount.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証番号)
            sTemp = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付年月日)
            If sTemp.Length > 0 Then
                Dim dTemp As Date = Nothing
                ' The MinDate/MaxDate check keeps the picker from rejecting out-of-range values.
                ' AndAlso skips the range test when parsing fails.
                If Date.TryParse(sTemp, dTemp) AndAlso _
                    dTemp >= _verifiedDateTimePicker.MinDate And _
                    dTemp <= _verifiedDateTimePicker.MaxDate _
                Then
                    _verifiedDateTimePicker.Value = dTemp
                End If
            End If
            _verifiedComboBox.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者)
            _verifiedNameComboBox.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者代表)

            sTemp = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事着手年月日)
            If sTemp.Length > 0 Then
                Dim dTemp As Date = Nothing
                If Date.TryParse(sTemp, dTemp) AndAlso _
                    dTemp >= _startDateTimePicker.MinDate And _
                    dTemp <= _startDateTimePicker.MaxDate _
                Then
                    _startDateTimePicker.Value = dTemp
                End If
            End If
            sTemp = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事完了予定年月日)
            If sTemp.Length > 0 Then
                Dim dTemp As Date = Nothing
                If Date.TryParse(sTemp, dTemp) AndAlso _
                    dTemp >= _endDateTimePicker.MinDate And _
                    dTemp <= _endDateTimePicker.MaxDate _
                Then
                    _endDateTimePicker.Value = dTemp
                End If
            End If

            ' Each row's keys step by 10 from the row-0 key, so row 3 reads the base key plus 30.
            Dim RowCount As Integer = 30 '初期値
            For I As Integer = 0 To RowCount - 1
                sTemp = .GetValue(CType(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.検査対象工程検査年月日回 + 10 * I, Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys))
                ' Cleared first so that a row with no stored date shows empty instead of a date
                ' left over from the last refresh.
                _mainSheet(ColumnKeys.年月日, I).Value = Nothing

                If sTemp.Length > 0 Then
                    Dim dTemp As Date = Nothing
                    If Date.TryParse(sTemp, dTemp) AndAlso _
                        dTemp >= DirectCast(_mainSheet(ColumnKeys.年月日, I).Editor, GrapeCity.Win.ElTabelleSheet.Editors.DateEditor).MinDate And _
                        dTemp <= DirectCast(_mainSheet(ColumnKeys.年月日, I).Editor, GrapeCity.Win.ElTabelleSheet.Editors.DateEditor).MaxDate _
                    Then
                        _mainSheet(ColumnKeys.年月日, I).Value = dTemp
                    End If
                End If
                ' Set as text, so a stored value that is not in the drop-down list still shows.
                _mainSheet(ColumnKeys.検査時期, I).Text = .GetValue(CType(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.検査対象工程検査時期回 + 10 * I, Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys))
            Next

            _otherItem.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.その他必要な事項)
            _memo.Text = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.備考)

            ' Only direct children of the panel are checked; controls nested in inner containers
            ' are not visited. The else branches reset the colour so an earlier highlight does not
            ' remain.
            For Each Ct As Control In _workAreaPanel.Controls
                If TypeOf Ct Is TextBox Then
                    Dim TB As TextBox = DirectCast(Ct, TextBox)
                    If InstrExternalStr(TB.Text) >= 0 Then
                        TB.BackColor = ExternalStrBackColor
                    Else
                        TB.BackColor = System.Drawing.SystemColors.Window
                    End If
                ElseIf TypeOf Ct Is ComboBox Then
                    Dim CB As ComboBox = DirectCast(Ct, ComboBox)
                    If InstrExternalStr(CB.Text) >= 0 Then
                        CB.BackColor = ExternalStrBackColor
                    Else
                        CB.BackColor = System.Drawing.SystemColors.Window
                    End If
                End If
            Next
            ' Applies the same highlight to the timing cells of every sheet row.
            With _mainSheet
                For I As Integer = 0 To .MaxRows - 1
                    If InstrExternalStr(.Item(ColumnKeys.検査時期, I).Text) >= 0 Then
                        .Item(ColumnKeys.検査時期, I).BackColor = ExternalStrBackColor
                    Else
                        .Item(ColumnKeys.検査時期, I).BackColor = System.Drawing.SystemColors.Window
                    End If
                Next

                ' Draws hairline grey borders on every edge of every cell, inside lines included.
                .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range(0, 0, .MaxColumns - 1, .MaxRows - 1), _
                           New GrapeCity.Win.ElTabelleSheet.BorderLine(Color.LightGray, GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Hair), _
                           (GrapeCity.Win.ElTabelleSheet.Borders.Bottom Or _
                            GrapeCity.Win.ElTabelleSheet.Borders.Top Or _
                            GrapeCity.Win.ElTabelleSheet.Borders.Left Or _
                            GrapeCity.Win.ElTabelleSheet.Borders.Right Or _
                            GrapeCity.Win.ElTabelleSheet.Borders.InsideHorizontal Or _
                            GrapeCity.Win.ElTabelleSheet.Borders.InsideVertical))
            End With
        End With
    End Sub
#End Region
#Region "Store"
    ''' <summary>
    ''' Rebuilds the section from the controls. Clear runs first, so any key not written below is
    ''' dropped.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()
        With _document.ApplicationConstructionOutline

            ' These two values are not edited on this page. They are read before Clear and written
            ' back after it, so storing keeps them.
            Dim iObstruction As Integer = .GetIntValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.住戸範囲区分)
            Dim iHousenumberChangeCount As Integer = .GetIntValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.変更住戸数)

            .Clear()                          'まずクリア

            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.住戸範囲区分, iObstruction.ToString)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.変更住戸数, iHousenumberChangeCount.ToString)

            Dim aryNumber() As String
            Dim sTemp As String

            aryNumber = .GetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号上).Split("-"c)

            sTemp = "019-"
            ' With organizer "123" and boxes "45" and "6" this gives "123-45-6-1-2-". RefreshPage
            ' reads parts 1 and 2 of that string back.
            sTemp = _organizerNumber + "-"
            sTemp &= _issueNumber2.Text & "-"
            sTemp &= _issueNumber3.Text & "-1-2-"

            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号上, sTemp)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下開始, _issueBranchFrom.Text)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号下終了, _issueBranchTo.Text)

            ' Dates are stored as yyyy/MM/dd text, which RefreshPage parses back with
            ' Date.TryParse. A picker always has a value, so a date is written even if the user
            ' never set one.
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付番号年月日, _issueDate.Value.ToString("yyyy/MM/dd"))
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者, _issueBody.Text)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.交付者代表, _issueBodyName.Text)

            ' The number is passed through ByteCutString with the box's MaxLength before it is
            ' stored.
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証番号, ByteCutString(_unitAmount.Text, _unitAmount.MaxLength))
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付年月日, _verifiedDateTimePicker.Value.ToString("yyyy/MM/dd"))
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者, _verifiedComboBox.Text)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.確認済証交付者代表, _verifiedNameComboBox.Text)

            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事着手年月日, _startDateTimePicker.Value.ToString("yyyy/MM/dd"))
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.工事完了予定年月日, _endDateTimePicker.Value.ToString("yyyy/MM/dd"))

            Dim RowCount As Integer = 30 '初期値
            For I As Integer = 0 To RowCount - 1
                ' A row without a date writes no date key, so after Clear it stays absent and
                ' RefreshPage shows the cell empty. The timing text is written for every row, even
                ' when it is empty.
                If Not _mainSheet(ColumnKeys.年月日, I).Value Is Nothing Then
                    .SetValue(CType(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.検査対象工程検査年月日回 + 10 * I, Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys), CDate(_mainSheet(ColumnKeys.年月日, I).Value).ToString("yyyy/MM/dd"))
                End If
                .SetValue(CType(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.検査対象工程検査時期回 + 10 * I, Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys), _mainSheet(ColumnKeys.検査時期, I).Text)
            Next

            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.その他必要な事項, _otherItem.Text)
            .SetValue(Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys.備考, _memo.Text)


        End With
    End Sub
    ''' <summary>
    ''' Set once in the constructor and read in StorePage to build the first part of the upper issue
    ''' number.
    ''' </summary>
    Private _organizerNumber As String = ""
#End Region
#End Region

    ''' <summary>
    ''' Column indices of the main sheet; only 年月日 and 検査時期 are read or written here.
    ''' </summary>
    Private Enum ColumnKeys As Integer
        None = -1
        回目 = 0
        年月日
        検査時期
    End Enum
End Class
End Namespace
