' Wires the ApplicationSummary form's controls to behaviour. The memo boxes and the 第一面に表示
' checkboxes recolour themselves against stored document values when the project is in 変更 mode.
' The Refer and Regist buttons pass a sheet and a ReferenceTypes value to DataReference or
' DataRegist, and the copy buttons move cell text from one sheet to another. The KeyDown handlers
' join the separate sheets into one Tab/Return chain by checking the active row and moving focus
' to the next or previous control. The copy, IME and navigation code expects sheets whose values
' sit in column 2 and whose fields run from row 0 to row 8, or to row 7 for _contractor.
Imports Belsara.Windows.Forms
Imports Belsara.VirtualExcel
Imports Belsara.ElTabelle
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.CommonDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

#Region " イベントハンドラの定義 "

    ''' <summary>
    ''' Recolouring only happens in 変更 mode; in every other mode ForeColor is left unchanged.
    ''' modified receives the document key for this memo and the current text. A True result gives
    ''' ForeColorModify and False gives ForeColorNormal, so the colour is worked out again on every
    ''' keystroke.
    ''' </summary>
    Private Sub _memo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _memo.TextChanged
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _memo.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者等備考, _memo.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the main memo, checked against the key for the applicants memo on the
    ''' other-applicants page.
    ''' </summary>
    Private Sub _applicantsMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _applicantsMemo.TextChanged
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _applicantsMemo.ForeColor = If(modified(DocumentApplicationSummaryKeys.代表者以外の申請者備考, _applicantsMemo.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
        End If
    End Sub

    ''' <summary>
    ''' Same rule, using the key for the clients memo on the other-clients page.
    ''' </summary>
    Private Sub _clientsMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _clientsMemo.TextChanged
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _clientsMemo.ForeColor = If(modified(DocumentApplicationSummaryKeys.代表者以外の建築主備考, _clientsMemo.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
        End If
    End Sub

    ''' <summary>
    ''' Same rule, using the key for the designers memo.
    ''' </summary>
    Private Sub _designersMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _designersMemo.TextChanged
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _designersMemo.ForeColor = If(modified(DocumentApplicationSummaryKeys.代表者以外の設計者備考, _designersMemo.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. The help topic follows the selected tab: index 0 gets 申請者等の概要, and
    ''' every other index, including -1 when no tab is selected, gets 代表者以外の申請者等の概要.
    ''' </summary>
    Private Sub tabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case CType(sender, TabControl).SelectedIndex
            Case 0
                _root.SetHelpTopic(Me, HelpTopicIDs.申請者等の概要)
            Case Else
                _root.SetHelpTopic(Me, HelpTopicIDs.代表者以外の申請者等の概要)
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves the EnteredCell event of thirteen sheets: main applicant, agent and
    ''' client, plus the five applicant parts and the five client parts. It sets the IME only for
    ''' column 2, row 0, the cell that the copy handlers read as 会社名カナ.
    ''' </summary>
    Private Sub SheetIME_Set(ByVal sender As Object, ByVal e As System.EventArgs) Handles _client.EnteredCell, _agent.EnteredCell, _applicant.EnteredCell,
        _applicantsPart1.EnteredCell, _applicantsPart5.EnteredCell, _applicantsPart4.EnteredCell, _applicantsPart3.EnteredCell, _applicantsPart2.EnteredCell,
        _clientsPart1.EnteredCell, _clientsPart5.EnteredCell, _clientsPart4.EnteredCell, _clientsPart3.EnteredCell, _clientsPart2.EnteredCell

        Dim sheet As Sheet = CType(sender, Sheet)
        Dim col, row As Integer
        With sheet
            col = .ActivePosition.Column
            row = .ActivePosition.Row
            ' Item takes column first, then row. Entering column 2, row 0 switches that cell to
            ' half-width katakana input; entering column 2, row 1 changes nothing.
            If col = 2 AndAlso row = 0 Then .Item(col, row).ImeMode = ImeMode.KatakanaHalf
        End With
    End Sub

    ''' <summary>
    ''' Each Refer/Regist pair below passes its own sheet and the ReferenceTypes value for that
    ''' role. Refer goes through DataReference and Regist through DataRegist; the pairs differ only
    ''' in which sheet and type they use.
    ''' </summary>
    Private Sub ReferApplicant(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referApplicant.Click
        Me.DataReference(_applicant, ApplicationApplicantReference.ReferenceTypes.ApplicantMain)
    End Sub

    Private Sub RegistApplicant(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registApplicant.Click
        Me.DataRegist(_applicant, ApplicationApplicantReference.ReferenceTypes.ApplicantMain)
    End Sub

    Private Sub ReferAgent(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referAgent.Click
        Me.DataReference(_agent, ApplicationApplicantReference.ReferenceTypes.Agent)
    End Sub

    Private Sub RegistAgent(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registAgent.Click
        Me.DataRegist(_agent, ApplicationApplicantReference.ReferenceTypes.Agent)
    End Sub

    Private Sub ReferClient(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referClient.Click
        Me.DataReference(_client, ApplicationApplicantReference.ReferenceTypes.Client)
    End Sub

    Private Sub RegistClient(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registClient.Click
        Me.DataRegist(_client, ApplicationApplicantReference.ReferenceTypes.Client)
    End Sub

    Private Sub ReferDesigner(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referDesigner.Click
        Me.DataReference(_designer, ApplicationApplicantReference.ReferenceTypes.Designer)
    End Sub

    Private Sub RegistDesigner(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registDesigner.Click
        Me.DataRegist(_designer, ApplicationApplicantReference.ReferenceTypes.Designer)
    End Sub

    Private Sub ReferManager(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referManager.Click
        Me.DataReference(_manager, ApplicationApplicantReference.ReferenceTypes.Manager)
    End Sub

    Private Sub RegistManager(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registManager.Click
        Me.DataRegist(_manager, ApplicationApplicantReference.ReferenceTypes.Manager)
    End Sub

    Private Sub ReferContractor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referContractor.Click
        Me.DataReference(_contractor, ApplicationApplicantReference.ReferenceTypes.Contractor)
    End Sub

    Private Sub RegistContractor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registContractor.Click
        Me.DataRegist(_contractor, ApplicationApplicantReference.ReferenceTypes.Contractor)
    End Sub

    ''' <summary>
    ''' Copies the applicant's values into the same cells of the client sheet. Column 2 of rows 0 to
    ''' 8, plus column 4 of row 5, are first collected into an ApplicantStruct and then written, so
    ''' both sheets must use the same cell positions.
    ''' </summary>
    Private Sub _copyApToCl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _copyApToCl.Click
        ' Starting from Nothing gives every struct field its default before the reads below fill
        ' it.
        Dim estr As ApplicantStruct = Nothing
        With _applicant
            estr.会社名カナ = .Item(2, 0).Text
            estr.会社名 = .Item(2, 1).Text
            estr.氏名カナ = .Item(2, 2).Text
            estr.氏名 = .Item(2, 3).Text

            estr.郵便番号 = .Item(2, 4).Text
            estr.都道府県 = .Item(2, 5).Text
            ' 市区郡 is the only value outside column 2. It sits in column 4 on the same row as 都道府県.
            estr.市区郡 = .Item(4, 5).Text
            estr.区町村 = .Item(2, 6).Text
            estr.番地 = .Item(2, 7).Text
            estr.電話番号 = .Item(2, 8).Text
        End With
        ' Writes back into exactly the positions read above, so the copy is cell-for-cell and
        ' overwrites whatever the client sheet held.
        With _client
            .Item(2, 0).Text = estr.会社名カナ
            .Item(2, 1).Text = estr.会社名
            .Item(2, 2).Text = estr.氏名カナ
            .Item(2, 3).Text = estr.氏名
            .Item(2, 4).Text = estr.郵便番号
            .Item(2, 5).Text = estr.都道府県
            .Item(4, 5).Text = estr.市区郡
            .Item(2, 6).Text = estr.区町村
            .Item(2, 7).Text = estr.番地
            .Item(2, 8).Text = estr.電話番号
        End With
    End Sub

    ''' <summary>
    ''' Copies agent data to the designer sheet, whose layout is different. 会社名 goes to row 2 and 氏名
    ''' goes to row 1. The two kana values are read but never written. The address and phone cells
    ''' in rows 4 to 8, and column 4 of row 5, keep the same positions.
    ''' </summary>
    Private Sub _copyAgToDe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _copyAgToDe.Click
        Dim estr As ApplicantStruct = Nothing
        With _agent
            estr.会社名カナ = .Item(2, 0).Text
            estr.会社名 = .Item(2, 1).Text
            estr.氏名カナ = .Item(2, 2).Text
            estr.氏名 = .Item(2, 3).Text

            estr.郵便番号 = .Item(2, 4).Text
            estr.都道府県 = .Item(2, 5).Text
            estr.市区郡 = .Item(4, 5).Text
            estr.区町村 = .Item(2, 6).Text
            estr.番地 = .Item(2, 7).Text
            estr.電話番号 = .Item(2, 8).Text
        End With
        With _designer
            .Item(2, 2).Text = estr.会社名
            .Item(2, 1).Text = estr.氏名

            .Item(2, 4).Text = estr.郵便番号
            .Item(2, 5).Text = estr.都道府県
            .Item(4, 5).Text = estr.市区郡
            .Item(2, 6).Text = estr.区町村
            .Item(2, 7).Text = estr.番地
            .Item(2, 8).Text = estr.電話番号

            ' Empties columns 2, 3 and 5 of rows 0 and 3, so these cells, which the copy does not
            ' fill, do not keep earlier values next to the newly copied ones.
            .Item(2, 0).Text = ""
            .Item(3, 0).Text = ""
            .Item(5, 0).Text = ""
            .Item(2, 3).Text = ""
            .Item(3, 3).Text = ""
            .Item(5, 3).Text = ""
        End With
    End Sub

#Region "      代表者以外の申請者等ページ（５つに分割）"

    ''' <summary>
    ''' Five buttons share this handler. The target sheet comes from the last character of the
    ''' sender's Name. For example, _referApplicantsPart3 ends in "3" and so selects
    ''' _applicantsPart3. Any other final character leaves the default, _applicantsPart1. Every part
    ''' uses the ApplicantMain type.
    ''' </summary>
    Private Sub ReferApplicants(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referApplicantsPart4.Click, _referApplicantsPart3.Click, _referApplicantsPart2.Click, _referApplicantsPart1.Click, _referApplicantsPart5.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _applicantsPart1
        ' Mid is 1-based, so starting at position Length with length 1 returns exactly the final
        ' character of the name.
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _applicantsPart1
            Case "2" : sheet = _applicantsPart2
            Case "3" : sheet = _applicantsPart3
            Case "4" : sheet = _applicantsPart4
            Case "5" : sheet = _applicantsPart5
        End Select
        Me.DataReference(sheet, ApplicationApplicantReference.ReferenceTypes.ApplicantMain)
    End Sub

    ''' <summary>
    ''' Uses the same name-suffix selection as ReferApplicants but registers the chosen part through
    ''' DataRegist.
    ''' </summary>
    Private Sub RegistApplicants(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registApplicantsPart4.Click, _registApplicantsPart3.Click, _registApplicantsPart2.Click, _registApplicantsPart1.Click, _registApplicantsPart5.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _applicantsPart1
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _applicantsPart1
            Case "2" : sheet = _applicantsPart2
            Case "3" : sheet = _applicantsPart3
            Case "4" : sheet = _applicantsPart4
            Case "5" : sheet = _applicantsPart5
        End Select
        Me.DataRegist(sheet, ApplicationApplicantReference.ReferenceTypes.ApplicantMain)
    End Sub

    ''' <summary>
    ''' Makes the five checkboxes act like a radio group: checking one unchecks the others. Each
    ''' uncheck raises CheckedChanged again and re-enters this handler with Checked False, which
    ''' skips the unchecking block. For example, checking _transfer3 while _transfer1 is ticked
    ''' clears _transfer1 through a nested call. Both calls then recolour all five boxes.
    ''' </summary>
    Private Sub transferSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles _transfer5.CheckedChanged, _transfer4.CheckedChanged, _transfer3.CheckedChanged, _transfer2.CheckedChanged, _transfer1.CheckedChanged

        Dim cb As CheckBox = CType(sender, CheckBox)
        If cb.Checked Then
            If cb IsNot _transfer1 Then _transfer1.Checked = False
            If cb IsNot _transfer2 Then _transfer2.Checked = False
            If cb IsNot _transfer3 Then _transfer3.Checked = False
            If cb IsNot _transfer4 Then _transfer4.Checked = False
            If cb IsNot _transfer5 Then _transfer5.Checked = False
        End If
        ' Each checkbox is compared through CStr of its Checked value, the text "True" or "False",
        ' against its own 申請者N第一面に表示 key.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            _transfer1.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者１第一面に表示, CStr(_transfer1.Checked)), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            _transfer2.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者２第一面に表示, CStr(_transfer2.Checked)), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            _transfer3.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者３第一面に表示, CStr(_transfer3.Checked)), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            _transfer4.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者４第一面に表示, CStr(_transfer4.Checked)), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            _transfer5.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者５第一面に表示, CStr(_transfer5.Checked)), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
        End If
    End Sub

#End Region

#Region "      代表者以外の建築主等ページ（５つに分割）"

    ''' <summary>
    ''' Client version of the suffix lookup. The part-4 button in the Handles list is
    ''' _referAgentsPart4, whose name still ends in "4", so it resolves to _clientsPart4. Every part
    ''' uses the Client type.
    ''' </summary>
    Private Sub ReferClients(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referClientsPart5.Click, _referAgentsPart4.Click, _referClientsPart3.Click, _referClientsPart2.Click, _referClientsPart1.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _clientsPart1
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _clientsPart1
            Case "2" : sheet = _clientsPart2
            Case "3" : sheet = _clientsPart3
            Case "4" : sheet = _clientsPart4
            Case "5" : sheet = _clientsPart5
        End Select
        Me.DataReference(sheet, ApplicationApplicantReference.ReferenceTypes.Client)
    End Sub

    ''' <summary>
    ''' Registers the selected client part. Here the part-4 button is _registAgentsPart4, which also
    ''' resolves to _clientsPart4 through its final character.
    ''' </summary>
    Private Sub RegistClients(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registClientsPart5.Click, _registAgentsPart4.Click, _registClientsPart3.Click, _registClientsPart2.Click, _registClientsPart1.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _clientsPart1
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _clientsPart1
            Case "2" : sheet = _clientsPart2
            Case "3" : sheet = _clientsPart3
            Case "4" : sheet = _clientsPart4
            Case "5" : sheet = _clientsPart5
        End Select
        Me.DataRegist(sheet, ApplicationApplicantReference.ReferenceTypes.Client)
    End Sub

    ''' <summary>
    ''' Designer version of the lookup. A name not ending in 1 to 5 falls back to _designersPart1,
    ''' and the Designer type is used.
    ''' </summary>
    Private Sub ReferDesigners(ByVal sender As Object, ByVal e As System.EventArgs) Handles _referDesignersPart1.Click, _referDesignersPart5.Click, _referDesignersPart4.Click, _referDesignersPart3.Click, _referDesignersPart2.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _designersPart1
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _designersPart1
            Case "2" : sheet = _designersPart2
            Case "3" : sheet = _designersPart3
            Case "4" : sheet = _designersPart4
            Case "5" : sheet = _designersPart5
        End Select
        Me.DataReference(sheet, ApplicationApplicantReference.ReferenceTypes.Designer)
    End Sub

    ''' <summary>
    ''' Registers the designer part picked by the same name-suffix rule.
    ''' </summary>
    Private Sub RegistDesigners(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registDesignersPart1.Click, _registDesignersPart5.Click, _registDesignersPart4.Click, _registDesignersPart3.Click, _registDesignersPart2.Click

        Dim buttonName As String = CType(sender, Button).Name
        Dim sheet As Sheet = _designersPart1
        Select Case Mid(buttonName, buttonName.Length, 1)
            Case "1" : sheet = _designersPart1
            Case "2" : sheet = _designersPart2
            Case "3" : sheet = _designersPart3
            Case "4" : sheet = _designersPart4
            Case "5" : sheet = _designersPart5
        End Select
        Me.DataRegist(sheet, ApplicationApplicantReference.ReferenceTypes.Designer)
    End Sub

    ''' <summary>
    ''' Has no Handles clause. The target sheet comes from the button's Tag, not from its name, so
    ''' the Tag must hold a Sheet or nothing happens. A name starting with "_refer" reads data and
    ''' one starting with "_regist" stores it; any other name is ignored. The Manager type is used.
    ''' </summary>
    Private Sub EditOtherManagers(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim b As Button = CType(sender, Button)
        If b.Tag IsNot Nothing AndAlso TypeOf b.Tag Is Sheet Then
            Dim buttonName As String
            Dim sheet As Sheet = CType(b.Tag, Sheet)
            buttonName = b.Name
            If buttonName.StartsWith("_refer") Then
                Me.DataReference(sheet, ApplicationApplicantReference.ReferenceTypes.Manager)
            ElseIf buttonName.StartsWith("_regist") Then
                Me.DataRegist(sheet, ApplicationApplicantReference.ReferenceTypes.Manager)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Tag-and-prefix dispatch as EditOtherManagers, but with the Contractor type.
    ''' </summary>
    Private Sub EditOtherContractors(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim b As Button = CType(sender, Button)
        If b.Tag IsNot Nothing AndAlso TypeOf b.Tag Is Sheet Then
            Dim buttonName As String
            Dim sheet As Sheet = CType(b.Tag, Sheet)
            buttonName = b.Name
            If buttonName.StartsWith("_refer") Then
                Me.DataReference(sheet, ApplicationApplicantReference.ReferenceTypes.Contractor)
            ElseIf buttonName.StartsWith("_regist") Then
                Me.DataRegist(sheet, ApplicationApplicantReference.ReferenceTypes.Contractor)
            End If
        End If
    End Sub

#End Region

#End Region

#Region " メソッド "


    ''' <summary>
    ''' Shows a fixed notice in a modal dialog with an OK button and an exclamation icon. It reads
    ''' and changes no data.
    ''' </summary>
    Private Sub MakeAttorneysPrecaution(ByVal sender As Object, ByVal e As System.EventArgs) Handles _makeAttorneysPrecautionButton.Click

        Dim title As String = "委任状作成上のご注意事項"
        Dim message As String = "委任状の作成について" & vbNewLine & vbNewLine _
                                & "・委任状は、必ず、委任者（建築主等）本人の意思に基づいて作成してください。" & vbNewLine _
                                & "・委任状の記載事項に関して、委任先（代理者）及び委任者（建築主等）の間で生じたトラブルについて、弊社はその責を負わないことをご了承ください。" & vbNewLine
        MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub


#Region "      KeyDownイベント"

    ''' <summary>
    ''' In the KeyDown handlers, moving past a sheet's last field row goes forward to the next
    ''' control, and Shift from row 0 goes back. Here Not binds first, then And, then AndAlso. Only
    ''' a forward Tab or Return on row 8, in any column, moves focus to the applicant-to-client copy
    ''' button.
    ''' </summary>
    Private Sub _applicant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicant.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return) AndAlso cp.Row = 8 Then
            _copyApToCl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The agent sheet accepts Tab or Return in both directions. Shift on row 0 returns to
    ''' _copyApToCl, and forward on row 8 goes to _copyAgToDe. Only the row is checked, so any
    ''' column triggers the move.
    ''' </summary>
    Private Sub _agent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _agent.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return Then
            If e.Shift Then
                If cp.Row = 0 Then
                    _copyApToCl.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    _copyAgToDe.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The client sheet reacts to Tab only; Return is not handled here. Shift on row 0 goes back to
    ''' _copyAgToDe. Forward on row 8 places the designer sheet at column 2, row 0 before focusing
    ''' it, so editing starts at the first value cell and not where the designer sheet was last
    ''' left.
    ''' </summary>
    Private Sub _client_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _client.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                If cp.Row = 0 Then
                    _copyAgToDe.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    Dim sh As Sheet = _designer
                    sh.ActivePosition = New Position(2, 0)
                    sh.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Backward navigation needs the exact cell at column 2, row 0. It then lands on the client's
    ''' column 2, row 8. Going forward from row 8 checks the mode of _root.ActiveDocument, not of
    ''' _document. In 新規 mode the manager and contractor sheets are skipped for _evaluatItemSheet;
    ''' otherwise focus goes to _manager.
    ''' </summary>
    Private Sub _designer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designer.KeyDown

        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 0 And cp.Column = 2 Then
                    Dim sh As Sheet = _client
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 8 Then
                    If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                        _evaluatItemSheet.Focus()
                    Else
                        _manager.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shift+Tab from column 2, row 0 returns to the designer's last value cell at column 2, row 8.
    ''' Tab from row 8 focuses _contractor without setting its active position.
    ''' </summary>
    Private Sub _manager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _manager.KeyDown

        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 0 And cp.Column = 2 Then
                    Dim sh As Sheet = _designer
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 8 Then
                    _contractor.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forward navigation triggers on row 7, not row 8, and moves to _evaluatItemSheet. Shift+Tab
    ''' from column 2, row 0 goes back to the manager at column 2, row 8.
    ''' </summary>
    Private Sub _contractor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _contractor.KeyDown

        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 0 And cp.Column = 2 Then
                    Dim sh As Sheet = _manager
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                Dim currentSheet As Sheet = CType(sender, Sheet)
                Dim cp As Position = currentSheet.ActivePosition
                If cp.Row = 7 Then
                    _evaluatItemSheet.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The five applicant parts form one chain. Forward from row 8 enters the next part at column
    ''' 2, row 0, and Shift from row 0 enters the previous part at column 2, row 8. Part 1 handles
    ''' only the forward direction.
    ''' </summary>
    Private Sub _applicantsPart1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicantsPart1.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return) AndAlso cp.Row = 8 Then
            Dim sh As Sheet = _applicantsPart2
            sh.ActivePosition = New Position(2, 0)
            sh.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Part 2 links back to part 1's last value cell and forward to part 3's first value cell, with
    ''' Tab or Return.
    ''' </summary>
    Private Sub _applicantsPart2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicantsPart2.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return Then
            If e.Shift Then
                If cp.Row = 0 Then
                    Dim sh As Sheet = _applicantsPart1
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    Dim sh As Sheet = _applicantsPart3
                    sh.ActivePosition = New Position(2, 0)
                    sh.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Part 3 links back to part 2 and forward to part 4, placing the active cell before each Focus
    ''' call.
    ''' </summary>
    Private Sub _applicantsPart3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicantsPart3.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return Then
            If e.Shift Then
                If cp.Row = 0 Then
                    Dim sh As Sheet = _applicantsPart2
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    Dim sh As Sheet = _applicantsPart4
                    sh.ActivePosition = New Position(2, 0)
                    sh.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Part 4 links back to part 3 and forward to part 5.
    ''' </summary>
    Private Sub _applicantsPart4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicantsPart4.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return Then
            If e.Shift Then
                If cp.Row = 0 Then
                    Dim sh As Sheet = _applicantsPart3
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    Dim sh As Sheet = _applicantsPart5
                    sh.ActivePosition = New Position(2, 0)
                    sh.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Part 5 ends the chain. Forward from row 8 leaves the sheets for the _applicantsMemo text
    ''' box, and Shift from row 0 returns to part 4 at column 2, row 8.
    ''' </summary>
    Private Sub _applicantsPart5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _applicantsPart5.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return Then
            If e.Shift Then
                If cp.Row = 0 Then
                    Dim sh As Sheet = _applicantsPart4
                    sh.ActivePosition = New Position(2, 8)
                    sh.Focus()
                End If
            Else
                If cp.Row = 8 Then
                    _applicantsMemo.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts the client-parts chain the same way as applicant part 1. Only a forward Tab or Return
    ''' on row 8 acts, and it moves to _clientsPart2 at column 2, row 0.
    ''' </summary>
    Private Sub _clientsPart1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _clientsPart1.KeyDown
        Dim currentSheet As Sheet = CType(sender, Sheet)
        Dim cp As Position = currentSheet.ActivePosition

        If Not e.Shift And (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Return) AndAlso cp.Row = 8 Then
            Dim sh As Sheet = _clientsPart2
            sh.ActivePosition = New Position(2, 0)
            sh.Focus()
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
