' Edits the change outline page of an application document. In change-application mode it also
' shows whether the change covers all units or only some of them, the delivery number range, the
' issue date and the issuer. In every mode it edits the outline text, either as four rows on the
' cover or as 200 entries on a separate sheet. RefreshPage copies document values into the
' controls and StorePage writes them back, so StorePage must run before any step that reloads the
' page, as the range-change button does. For the all-units range, the four number boxes stay
' editable until registration gives the modify rooms consecutive low numbers and
' DispAllRangeIssueNumber locks the boxes. The container's menu-button hook and the registration
' button use the same check that the range size equals the count of valid units in the backup
' diagram.
Imports Belsara.Utilitys
Imports System.Drawing
Imports System.Windows.Forms
Imports Belsara.DocumentObjects
Imports Belsara.Macros
Imports Belsara.ElTabeleUtilities
Imports Belsara.DialogObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
''' <summary>
''' Work page whose designer half supplies InitializeComponent and the controls; _outline is indexed
''' as (column, row), and only column 0 is read or written.
''' </summary>
Public Class ApplicationChangeOutline

#Region "入力チェックエリア"

    ''' <summary>別紙入力の発行年月日表示フラグ</summary>
    Private _issueVisible As Boolean = False
    Private Property IssueVisible() As Boolean
        Get
            Return _issueVisible
        End Get
        Set(ByVal value As Boolean)
            _issueVisible = value
        End Set
    End Property

#End Region

    ''' <summary>別紙入力時の保存用変数</summary>
    Protected _entries() As String = New String(199) {}

    ''' <summary>初回表示かの情報</summary>
    ''' <remarks>一度入力された項目の再入力で使用</remarks>
    Protected _reload As Boolean = False
    ''' <summary>初回のデータ表示か</summary>
    ''' <remarks>初回にコンテナフォームのイベントハンドラを追加するために設置</remarks>
    Private _firstRefreshData As Boolean = True

    ''' <summary>評価機関登録番号を保存するキー値</summary>
    Private _organizerNumber As String = ""


    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' コントロールに共通アトリビュートを設定
        InitializeControlDesignSettings(Me)
        ' 発行年月日は消す
        IssueVisible = False

        '範囲ラベルの位置を設定
        ' 初期表示は全住戸
        _partPanel.Location = _allPanel.Location

        Dim organizationName As String = ""
        organizationName = _root.AppConfig.EvaluationOrganizationName
        _organizerNumber = _root.ActiveDocument.Properties.EvaluationOrganizationNumber
        ' The document's own organization number is preferred; the application config value is
        ' used only when the document's value is empty.
        If _organizerNumber.Length = 0 Then
            _organizerNumber = _root.AppConfig.EvaluationOrganizationNumber
        End If
        ' Puts the organization number into the label text in place of the literal "019".
        _HIssue.Text = Replace(_HIssue.Text, "019", _organizerNumber)
        ' 評価機関名を選択項目の始めに入れておく
        _issueBody.Items.Add(organizationName)
        ' ヘルプトピックの設定
        _root.SetHelpTopic(Me, HelpTopicIDs.変更の概要)
    End Sub

    Private Sub _changeModifyRangeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _changeModifyRangeButton.Click
        If MessageBox.Show("変更範囲を「一部住戸」から「全住戸」へ変更してもよろしいですか?" & vbCrLf & _
                "※変更すると「一部住戸」に戻すことはできません。", _
                Application.ProductName, MessageBoxButtons.YesNo, _
                MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' 住戸範囲変更
        StorePage()
        _document.ApplicationChangeOutline.SetValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分, ModifyRoomRangeKeys.全住戸)
        Dim i As Integer
        ' 対象戸数分読み込む
        Dim collect As New ModifyRoomCollection(_document)
        ' Each valid unit of the backup diagram that no existing modify room points to through
        ' PreviousRoom gets a new room in a temporary collection. Units that already have a room
        ' are left unchanged.
        For Each buckRoom As DiagramRoom In _document.BackupDiagramRoot.Rooms.ToValidUnitsEx
            Dim pointRoomExists As Boolean = False
            Dim newRoom As ModifyRoom = Nothing

            For Each existingRoom As ModifyRoom In _document.ModifyRooms
                If Not existingRoom.PreviousRoom Is Nothing AndAlso existingRoom.PreviousRoom.Key = buckRoom.Key Then
                    pointRoomExists = True
                    newRoom = existingRoom
                    Exit For
                End If
            Next
            If pointRoomExists = False Then
                Dim tRoom As ModifyRoom = collect.Add
                tRoom.Status = ModifyRoomStatusKeys.通常
                tRoom.ConnectedDiagramRoom = buckRoom
                tRoom.PreviousRoom = buckRoom
                tRoom.CurrentRoom = _document.DiagramRoot.Rooms.Item(buckRoom.Key)
                ' Only the high part is set here; the five-digit low part is assigned later by the
                ' registration button.
                tRoom.DeliveryNumber_High = _organizerNumber & "-" & _issueNumber2.Text & "-" & _issueNumber3.Text & "-1-2"
            End If
        Next
        ' 下範囲の開始を取得
        i = _document.ApplicationChangeOutline.GetIntValue(DocumentApplicationChangeOutlineKeys.交付番号下開始)
        ' Copies the temporary rooms into the document and blanks their low number, so
        ' IsConsecutiveNumber finds no valid range until numbers are registered.
        For Each m As ModifyRoom In collect
            Dim addModifyRoom As ModifyRoom = _document.ModifyRooms.Add
            addModifyRoom.Import(m)
            addModifyRoom.DeliveryNumber_Low = ""
        Next
        ' The sort decides the order in which registration hands out consecutive low numbers.
        _document.ModifyRooms.Sort()
        ' ページの再表示
        _reload = True
        Me.RefreshPage()
        _reload = False
        MessageBox.Show("変更範囲を「全住戸」に変更しました。" & vbCrLf & _
            "まだ交付番号が確定されていませんので、交付番号の範囲を入力した後、" & vbCrLf & _
            "「交付番号の更新」ボタンをクリックしてください。", _
            Application.ProductName, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
    End Sub

#Region "RefreshPage"
    ''' <summary>文書からフォームへの読み込み</summary>
    ''' <remarks>変更申請フラグでフォームの表示を分ける</remarks>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' 初回でコンテナフォームにイベントハンドラが設定されていない場合は追加する
        If _firstRefreshData Then
            Dim container As ApplicationContainer = Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection.Item(WorkPageContainerKeys.申請書).ContainerForm
            AddHandler container.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
            _firstRefreshData = False
        End If

        Dim value As String = ""
        ' Change mode shows the change count and the building's total unit count;
        ' change-construction mode only shows its own count.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            ' 変更申請の文書なので、更新時の表示と変更範囲の表示を変更する
            _modifyInformationLabel.Text = "変更申請" & _document.Properties.ModifyCount.ToString() & "回目"
            _roomCountInformationLabel.Text = "（全住戸数 * 戸）".Replace("*", _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体))
        ElseIf _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            _modifyInformationLabel.Text = "変更建設評価" & _document.Properties.ModifyConstrunctionCount.ToString() & "回目"
        End If
        With _document.ApplicationChangeOutline
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                Select Case .GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分)
                    ' All units: shows the stored range through DispAllRangeIssueNumber and hides
                    ' the one-way button, because the range cannot return to some units.
                    Case ModifyRoomRangeKeys.全住戸
                        _modifyRangeLabel.Text = "全住戸"
                        _allPanel.Visible = True
                        DispAllRangeIssueNumber()
                        _partPanel.Visible = False
                        _changeModifyRangeButton.Visible = False
                        _editAllIssueNumbersButton.Visible = True
                    Case ModifyRoomRangeKeys.一部住戸
                        _modifyRangeLabel.Text = "一部住戸"
                        Dim cnt As Integer = _document.ModifyRooms.Quantity
                        ' The quantity label keeps its previous text when there are no modify
                        ' rooms.
                        If cnt > 0 Then
                            _quantityLabel.Text = cnt.ToString()
                        End If
                        _partPanel.Visible = True
                        _changeModifyRangeButton.Visible = True
                        _editAllIssueNumbersButton.Visible = False
                End Select

                value = .GetValue(DocumentApplicationChangeOutlineKeys.交付年月日)
                ' A missing or unparsable stored date falls back to the current time.
                If value.Length > 0 AndAlso IsDate(value) Then
                    _issueDate.Value = .GetValue(DocumentApplicationChangeOutlineKeys.交付年月日)
                Else
                    _issueDate.Value = Now
                End If
                _issueBody.Text = .GetValue(DocumentApplicationChangeOutlineKeys.交付者)
                _issueBodyName.Text = .GetValue(DocumentApplicationChangeOutlineKeys.交付者代表)

                ' Fields for which InstrExternalStr returns zero or more get ExternalStrBackColor;
                ' the rest get the normal window colour.
                If InstrExternalStr(_issueBody.Text) >= 0 Then
                    _issueBody.BackColor = ExternalStrBackColor
                Else
                    _issueBody.BackColor = SystemColors.Window
                End If

                If InstrExternalStr(_issueBodyName.Text) >= 0 Then
                    _issueBodyName.BackColor = ExternalStrBackColor
                Else
                    _issueBodyName.BackColor = SystemColors.Window
                End If

                With _outline
                    Dim intRow As Integer
                    For intRow = 0 To 3       ' 要素の３は行数
                        If InstrExternalStr(_outline(0, intRow).Text) >= 0 Then
                            _outline(0, intRow).BackColor = ExternalStrBackColor
                        Else
                            _outline(0, intRow).BackColor = SystemColors.Window
                        End If
                    Next intRow
                End With

                ' Without _reload, the boxes keep the enabled state that DispAllRangeIssueNumber
                ' left them in.
                If _reload Then
                    _issueNumber2.Enabled = True
                    _issueNumber3.Enabled = True
                    _issueBranchFrom.Enabled = True
                    _issueBranchTo.Enabled = True
                End If

            Else
                ' Outside change mode, only the outline panel stays visible: it moves to the top
                ' of the group box, the box shrinks to end 16 pixels below it, and it is retitled.
                _outlinePanel.Location = _HIssueNumber.Location
                For Each childControl As Control In _updateGroupBox.Controls
                    If childControl IsNot _outlinePanel Then
                        childControl.Visible = False
                    End If
                Next
                _updateGroupBox.Size = New Size(_updateGroupBox.Width, _outlinePanel.Bottom + 16)
                _updateGroupBox.Text = "変更の概要"
            End If

            ' Values other than 1 or 2 leave both radio buttons as they were; the Load handler
            ' then defaults to the cover.
            Select Case .GetIntValue(DocumentApplicationChangeOutlineKeys.変更概要区分)
                Case 1  ' 表紙
                    _titleSheet.Checked = True
                Case 2  ' 別紙
                    _separateSheet.Checked = True
            End Select

            ' Cover rows are loaded from keys 210 to 213 only when the cover is selected.
            If _titleSheet.Checked Then
                ' 表紙の場合、文書から変更概要を読み込む
                For row As Integer = 0 To 3
                    value = .GetValue(CType(210 + row, DocumentApplicationChangeOutlineKeys))
                    _outline(0, row).Text = value
                Next
            End If
            ' 別紙用に、配列に入れておく
            For row As Integer = 0 To 199
                _entries(row) = .GetValue(CType(210 + row, DocumentApplicationChangeOutlineKeys))
            Next
        End With

    End Sub
#End Region
#Region "OnContainerBeforeMenuButtonClick"
    ''' <summary>ボタンクリック前の処理</summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        MyBase.OnContainerBeforeMenuButtonClick(cancel)

        ' The check runs only for the all-units range while all four boxes are still enabled, that
        ' is, before registration locks them.
        Dim value As Integer = _document.ApplicationChangeOutline.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分)
        If value = ModifyRoomRangeKeys.全住戸 Then
            If _issueNumber2.Enabled And _issueNumber3.Enabled And _
            _issueBranchFrom.Enabled And _issueBranchTo.Enabled Then
                If _issueNumber2.Text.Trim().Length = 0 Or _issueNumber3.Text.Trim().Length = 0 Or _
                _issueBranchFrom.Text.Trim().Length = 0 Or _issueBranchTo.Text.Trim().Length = 0 Then
                    MessageBox.Show("交付番号を入力してください。", _
                    Application.ProductName, MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
                    cancel = True
                    Exit Sub
                End If
                ' 交付番号の桁数を約しての追加入力時処理
                Dim from As Integer = ConvertValue.ToInt(_issueBranchFrom.Text)
                Dim quantity As Integer = Belsara.Utilitys.ConvertValue.ToInt(_issueBranchTo.Text)
                Dim diaryCnt As Integer = _document.BackupDiagramRoot.Rooms.ToValidUnitsEx.Count
                ' The inclusive range must equal the valid unit count. From 101 and To 124 give
                ' 24, so the check passes with 24 units and cancels with 23.
                If quantity - from + 1 <> diaryCnt Then
                    MessageBox.Show("入力された交付番号の範囲と変更住戸数が一致していません。" & vbCrLf & _
                    "設計評価時の評価対象住戸数は" & diaryCnt.ToString() & "住戸です。", _
                    Application.ProductName, MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
                    cancel = True
                    Exit Sub
                End If
            End If
        End If

    End Sub
#End Region

#Region "StorePage"
    ''' <summary>フォームの文書への書き込み処理</summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        Dim value As String = ""
        With _document.ApplicationChangeOutline
            ' Delivery number, date and issuer are written only in change mode; the outline is
            ' written in every mode.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                Dim modifyRoomRangeKey As Integer
                modifyRoomRangeKey = .GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分)
                If modifyRoomRangeKey = ModifyRoomRangeKeys.全住戸 Then
                    Dim issueStartNumber As String = ""
                    ' The trailing hyphen makes Split give six parts ("org", "05", "0012", "1",
                    ' "2", ""), which is what DispAllRangeIssueNumber needs to read parts 1 and 2
                    ' back. This holds only if the organization number itself contains no hyphen.
                    issueStartNumber = _organizerNumber & "-" & _issueNumber2.Text & "-" & _issueNumber3.Text & "-1-2-"
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号上, issueStartNumber)
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号下開始, _issueBranchFrom.Text.Trim())
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号下終了, _issueBranchTo.Text.Trim())
                End If

                .SetValue(DocumentApplicationChangeOutlineKeys.交付年月日, Format(_issueDate.Value, "yyyy/MM/dd"))
                .SetValue(DocumentApplicationChangeOutlineKeys.交付者, _issueBody.Text.Trim())
                .SetValue(DocumentApplicationChangeOutlineKeys.交付者代表, _issueBodyName.Text.Trim())
            End If

            ' 変更概要区分
            If _titleSheet.Checked Then ' 「表紙」にマーク
                .SetValue(DocumentApplicationChangeOutlineKeys.変更概要区分, (1).ToString())
                ' 表紙の概要を一件ずつ書き込む
                For row As Integer = 0 To 3
                    value = _outline(0, row).Text
                    .SetValue(CType(210 + row, DocumentApplicationChangeOutlineKeys), value)
                Next
            ElseIf _separateSheet.Checked Then  ' 「別紙」にマーク
                .SetValue(DocumentApplicationChangeOutlineKeys.変更概要区分, (2).ToString())
                ' 別紙の概要を一件ずつ書き込む
                For row As Integer = 0 To 199
                    .SetValue(CType(210 + row, DocumentApplicationChangeOutlineKeys), _entries(row))
                Next
            End If
        End With

    End Sub
#End Region

#Region "別紙選択時の変数"
    Private Sub separateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _titleSheet.CheckedChanged, _separateSheet.CheckedChanged
        ' The handler also fires for the button being unchecked, so only the newly checked button
        ' acts.
        Dim separate As RadioButton = CType(sender, RadioButton)
        If Not separate.Checked Then
            Exit Sub
        End If
        Dim title As Boolean = _titleSheet.Checked
        ' The cover edits rows in the grid; the separate sheet is edited only through the dialog
        ' button.
        _outline.Enabled = title
        _inputSeparateButton.Enabled = Not title
    End Sub
#End Region

    Private Sub _registIssueNumberButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _registIssueNumberButton.Click, _editAllIssueNumbersButton.Click
        ' 全住戸で状態を戻さずに入れると交付番号を約してしまうため、その対応
        If _document.ApplicationChangeOutline.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分) = ModifyRoomRangeKeys.全住戸 Then
            Dim cancel As Boolean = False
            OnContainerBeforeMenuButtonClick(cancel)
            If cancel = True Then
                Exit Sub
            End If
            ' Numbers are handed out only while the boxes are unlocked; once
            ' DispAllRangeIssueNumber(True) has locked them, existing numbers are kept.
            If _issueNumber2.Enabled = True And _issueNumber3.Enabled = True And _
            _issueBranchFrom.Enabled = True And _issueBranchTo.Enabled = True Then
                Dim start As Integer = ConvertValue.ToInt(_issueBranchFrom.Text)
                Dim inc As Integer = 0
                ' Each room with a PreviousRoom gets the next low number in ModifyRooms order.
                ' From 00101 gives 00101, 00102 and so on, zero-padded to five digits.
                For Each m As ModifyRoom In _document.ModifyRooms
                    If Not m.PreviousRoom Is Nothing Then
                        m.DeliveryNumber_High = _organizerNumber & "-" & _issueNumber2.Text & "-" & _issueNumber3.Text & "-1-2"
                        m.DeliveryNumber_Low = (start + inc).ToString("00000")
                        inc += 1
                    End If
                Next
            End If
        End If
        ' On OK, the quantity is refreshed, and DispAllRangeIssueNumber(True) stores the range in
        ' the document when it is consecutive and locks the four boxes.
        Using issueNumberDialog As New IssueNumberDialog(_root)
        With issueNumberDialog
            If .ShowDialog() = DialogResult.OK Then
                ' 交付番号を追加新規登録しているので
                _quantityLabel.Text = _document.ModifyRooms.Quantity.ToString()
                DispAllRangeIssueNumber(True)
            End If
        End With
        End Using
    End Sub

#Region "insert separate sheet"
    Private Sub _inputSeparateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _inputSeparateButton.Click
        Using separate As New ApplicationSeparateSheet(_root)
        With separate
            ' The dialog receives the current entries; on Cancel _entries stays as it was,
            ' otherwise it takes the dialog's Entries.
            .Entries = _entries
            Dim result As DialogResult = .ShowDialog()
            If result = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            _entries = .Entries
        End With
        End Using
    End Sub

#End Region

#Region "入力値チェック"
    Private Sub _issueNumber2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _issueNumber2.LostFocus
        ' Empty input is left alone, non-numeric input is cleared, and a number is zero-padded, so
        ' "5" becomes "05".
        If _issueNumber2.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(_issueNumber2.Text) Then
            _issueNumber2.Text = ""
            Exit Sub
        End If
        Dim i As Integer = CInt(_issueNumber2.Text)
        _issueNumber2.Text = Format(i, "00")
    End Sub

    Private Sub _issueNumber3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _issueNumber3.LostFocus
        If _issueNumber3.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(_issueNumber3.Text) Then
            _issueNumber3.Text = ""
            Exit Sub
        End If
        Dim i As Integer = CInt(_issueNumber3.Text)
        ' Pads to four digits, so "12" becomes "0012".
        _issueNumber3.Text = Format(i, "0000")
    End Sub

    Private Sub fromChecker(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _issueBranchFrom.LostFocus
        If _issueBranchFrom.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(_issueBranchFrom.Text) Then
            _issueBranchFrom.Text = ""
            Exit Sub
        End If

        Dim start As Integer = CInt(_issueBranchFrom.Text)
        ' Pads to five digits before deriving To from it.
        _issueBranchFrom.Text = Format(start, "00000")

        Dim quantity As Integer = _document.BackupDiagramRoot.Rooms.ToValidUnitsEx.Count
        ' To is derived from the valid-unit count. A start of 101 with 24 units gives 124. If the end would pass
        ' 99999, From is cleared and To is left unchanged.
        Dim last As Integer = start + quantity - 1
        If last > 99999 Then
            _issueBranchFrom.Text = ""
            Exit Sub
        End If
        _issueBranchTo.Text = Format(last, "00000")
    End Sub

    Private Sub toChecker(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _issueBranchTo.LostFocus
        If _issueBranchTo.Text = "" Then
            Exit Sub
        End If
        If Not IsNumeric(_issueBranchTo.Text) Then
            _issueBranchTo.Text = ""
            Exit Sub
        End If
        ' From is derived backwards from To: To 24 with 24 valid units gives 00001. To 10 with 24
        ' units gives -13, so To is cleared.
        Dim number As Integer = CInt(_issueBranchTo.Text)
        _issueBranchTo.Text = Format(number, "00000")

        Dim diaryCount As Integer = _document.BackupDiagramRoot.Rooms.ToValidUnitsEx.Count
        Dim first As Integer = number - diaryCount + 1

        If first < 1 Then
            _issueBranchTo.Text = ""
            Exit Sub
        End If
        _issueBranchFrom.Text = Format(first, "00000")
    End Sub

    Private Sub DispAllRangeIssueNumber(Optional ByVal isUpdate As Boolean = False)
        With _document.ApplicationChangeOutline
            ' Applies only in change mode with the all-units range; otherwise the boxes are not
            ' touched.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 AndAlso _
                .GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分) = ModifyRoomRangeKeys.全住戸 Then

                ' Stored values are shown only if the modify rooms' numbers form one consecutive
                ' run; otherwise all four boxes are blanked.
                If IsConsecutiveNumber(isUpdate) Then
                    Dim issueStartNumber As String = .GetValue(DocumentApplicationChangeOutlineKeys.交付番号上)
                    If issueStartNumber.Trim().Length > 0 Then
                        Dim info() As String = Split(issueStartNumber, "-")
                        ' Only the second and third parts of the stored upper number, "05" and
                        ' "0012" in "org-05-0012-1-2-", go back into the boxes.
                        If UBound(info) = 5 Then        ' "-"区切りが6個だったら
                            _issueNumber2.Text = info(1)
                            _issueNumber3.Text = info(2)
                        End If
                    End If
                    _issueBranchFrom.Text = .GetValue(DocumentApplicationChangeOutlineKeys.交付番号下開始)
                    _issueBranchTo.Text = .GetValue(DocumentApplicationChangeOutlineKeys.交付番号下終了)
                Else
                    _issueNumber2.Text = ""
                    _issueNumber3.Text = ""
                    _issueBranchFrom.Text = ""
                    _issueBranchTo.Text = ""
                End If

                ' Locking the boxes after registration makes both the validation and the number
                ' assignment skip this range from then on.
                If isUpdate Then
                    _issueNumber2.Enabled = False
                    _issueNumber3.Enabled = False
                    _issueBranchFrom.Enabled = False
                    _issueBranchTo.Enabled = False
                End If
            End If
        End With
    End Sub

    ''' <summary>戸数の設定による改選の連続性チェック</summary>
    Private Function IsConsecutiveNumber(Optional ByVal isUpdate As Boolean = False) As Boolean
        ' Only rooms with a PreviousRoom count. With none, the result stays True.
        IsConsecutiveNumber = True
        Dim modifyRoomCounter As Integer = 0 '評価対象の住戸フラグを処理した時にカウントアップ
        Dim preDeliveryNumberPre As String = ""     ' 扱った前交付番号の準備
        Dim preDeliveryNumberLow As Integer         ' 扱った前交付番号を数値で
        Dim currentDeliveryNumberLow As Integer     ' 今処理した交付番号

        ' 交付番号の格納に対しての番号の準備
        For Each buckRoom As ModifyRoom In _document.ModifyRooms
            If Not buckRoom.PreviousRoom Is Nothing Then
                currentDeliveryNumberLow = ConvertValue.ToInt(buckRoom.DeliveryNumber_Low)
                If modifyRoomCounter = 0 Then
                    ' フラグを数えてなければ初回処理であるので、数え始めの設定をする
                    preDeliveryNumberPre = buckRoom.DeliveryNumber_High
                    preDeliveryNumberLow = currentDeliveryNumberLow
                Else
                    ' Each later room must share the first room's high part and have low = first
                    ' low + position. With a first low of 101, the third counted room must be 103.
                    If preDeliveryNumberPre <> buckRoom.DeliveryNumber_High Then
                        IsConsecutiveNumber = False
                        Exit For
                    ElseIf preDeliveryNumberLow + modifyRoomCounter <> currentDeliveryNumberLow Then
                        IsConsecutiveNumber = False
                        Exit For
                    End If
                End If
                modifyRoomCounter += 1
            End If
        Next

        With _document.ApplicationChangeOutline
            ' Only the update path writes to the document. A consecutive run stores the high part
            ' with a trailing hyphen plus its first and last low numbers. Otherwise the range
            ' category is set back to some units and the dictionary entries 110, 120 and 130 are
            ' removed.
            If isUpdate Then
                ' 交付番号が割り当ててあることが確実なので
                If IsConsecutiveNumber Then
                    ' 連番であれば、連番で入れる
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号区分, ModifyRoomRangeKeys.全住戸.ToString())
                    ' 上の交付番号
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号上, preDeliveryNumberPre & "-")
                    ' 下開始
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号下開始, Format(preDeliveryNumberLow, "00000"))
                    ' 下終了　
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号下終了, Format(currentDeliveryNumberLow, "00000"))
                Else
                    ' 連番でなければ、戻しておく
                    .SetValue(DocumentApplicationChangeOutlineKeys.交付番号区分, ModifyRoomRangeKeys.一部住戸.ToString())
                    .DataDictionary.Remove(110)
                    .DataDictionary.Remove(120)
                    .DataDictionary.Remove(130)
                End If
            End If
        End With
    End Function


#End Region


    Private Sub ApplicationChangeOutline_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Defaults to the cover when the document selected neither option.
        If Not _titleSheet.Checked And Not _separateSheet.Checked Then
            _titleSheet.Checked = True
        End If
    End Sub

    ''' <summary>番号入力コントロール上にフォーカスが来た時の処理</summary>
    Private Sub FocusForNumeric(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    _issueBranchFrom.GotFocus, _issueBranchTo.GotFocus, _issueNumber2.GotFocus, _issueNumber3.GotFocus
        ' Selecting all text on focus lets a typed number replace the old one instead of being
        ' appended.
        CType(sender, TextBox).SelectAll()
    End Sub

End Class
End Namespace
