' Rebuilds the application summary page from the loaded document. It first lays out controls by
' project file mode and application timing, then copies stored summary values into the person
' blocks, memo boxes, radio buttons, check boxes and date pickers. Layout is positional: each
' control is placed from the bottom of the one above it, so the steps run top to bottom and a
' later position depends on an earlier one. evaluatItemSheet_Refresh fills column 2 of the
' evaluation item sheet from document-level and per-room selection states and rebuilds
' _evaluatItemSelectList. RefreshPage calls it before setting that column's enabled state, then
' ends with the specified-substance enable state, the first active control and the focus handler.
Imports System.ComponentModel
Imports Belsara.Utilitys
Imports Belsara.CalcProcesses
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.ElTabelle
Imports Belsara.FixedDataObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

#Region "処理関数"
    ''' <summary>
    ''' 画面再描画
    ''' </summary>
    ''' <remarks>新しいプロジェクトを開いた時に呼ばれる</remarks>
    Public Overrides Sub RefreshPage()
        ' Runs the base page refresh before any control here is repositioned or filled.
        MyBase.RefreshPage()

        ' In 新規 mode only the first liquefaction group box shows, shrunk to 40 pixels high. In
        ' every other mode it is 88 high and the second group box is shown; that box is enabled
        ' further down from the offer radio button.
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            Me._liquefyInfoProvideGroupBox.Height = 40
            Me._liquefyInfoProvideGroupBox2.Hide()
        Else
            Me._liquefyInfoProvideGroupBox.Height = 88
            Me._liquefyInfoProvideGroupBox2.Show()
        End If

        ' longTerm stays False in construction modes. It becomes True only on the design path when
        ' TimingOfApplication is at least 本申請, and later it drives the long-term header, panel and
        ' date group box and the memo's position.
        Dim longTerm As Boolean = False
        ' Construction modes (建設 or 変更建設) show the construction panel 14 pixels below the designer
        ' block, number the sections 7 and 8, and hide the whole long-term section. The Else path
        ' numbers them 5 and then 6 or 7.
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
        Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            Me._headerLabel5.Text = "７．建設住宅性能評価を希望する性能表示項目"
            Me._constructionPanePanel.Location = New Point(0, Me._designer.Bottom + 14)
            Me._constructionPanePanel.Visible = True
            Me._headerLabel5.Location = New Point(Me._headerLabel5.Left, Me._constructionPanePanel.Bottom)
            Me._specifiedSubstanceGroupBox.Visible = False
            Dim padding As Integer
            Me._evaluationNotesColorLabel.BackColor = Me._essentialColor
            ' padding right-aligns the note panel with the sheet. For example, header left 10,
            ' sheet width 600 and note panel width 200 give x = 410, so the panel's right edge
            ' lands at 610, the same as the sheet's right edge.
            padding = Me._headerLabel5.Left + Me._evaluatItemSheet.Width - Me._evaluationNotePanel.Width
            Me._evaluationNotePanel.Location = New Point(padding, Me._headerLabel5.Bottom + 7)
            ' The sheet sits 1 pixel under the note panel and the liquefaction box 8 pixels under
            ' the sheet. Because each position is taken from the previous control's Bottom,
            ' resizing any of them shifts everything placed after it.
            Me._evaluatItemSheet.Location = New Point(Me._headerLabel5.Left, Me._evaluationNotePanel.Bottom + 1)
            Me._liquefyInfoProvideGroupBox.Location = New Point(Me._headerLabel5.Left, Me._evaluatItemSheet.Bottom + 8)
            Me._headerLabel6.Location = New Point(Me._headerLabel6.Left, Me._liquefyInfoProvideGroupBox.Bottom + 14)
            Me._headerLabel9.Visible = False '長期使用構造等であることの確認の要否
            ' _headerLabel9.Tag must hold a Label, a companion shown or hidden with the header;
            ' this direct cast fails if the Tag holds anything else.
            CType(Me._headerLabel9.Tag, Label).Visible = False '長期使用構造等であることの確認の要否
            Me._longTermPanel.Visible = False
            Me._evaluationCheckPanel.Location = New Point(Me._evaluatItemSheet.Right + 5, Me._evaluatItemSheet.Top - 3)
            Me._headerLabel6.Text = "８．備考"

            ' The 備考 header's Tag holds a Label whose own Tag holds a second Label. label1 goes
            ' directly under the header, and label2 goes 5 pixels right of the header with its
            ' bottom 3 pixels above label1's top.
            Dim label1 As Label = CType(Me._headerLabel6.Tag, Label)
            label1.Location = New Point(Me._headerLabel6.Left, Me._headerLabel6.Bottom)
            Dim label2 As Label = CType(label1.Tag, Label)
            label2.Location = New Point(Me._headerLabel6.Right + 5, label1.Top - label2.Height - 3)

            '建設時申請日
            Dim str As String = Me._document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.建設評価申請日)
            ' An empty stored 建設評価申請日 clears the picker's text. A non-empty value that
            ' Date.TryParse rejects leaves the picker's current value as it was.
            If str.Length > 0 Then
                Dim dt As New Date
                If Date.TryParse(str, dt) Then
                    Me._applicationDate.Value = dt
                End If
            Else
                Me._applicationDate.Text = ""
            End If
        Else
            ' The design path places the evaluation header 30 pixels under the designer block,
            ' because the construction panel is hidden here.
            Me._headerLabel5.Text = "５．設計住宅性能評価を希望する性能表示項目"
            Me._headerLabel5.Location = New Point(Me._headerLabel5.Left, Me._designer.Bottom + 30)

            Me._constructionPanePanel.Visible = False
            Me._specifiedSubstanceGroupBox.Visible = False
            Dim padding As Integer
            Me._evaluationNotesColorLabel.BackColor = Me._essentialColor
            padding = Me._headerLabel5.Left + Me._evaluatItemSheet.Width - Me._evaluationNotePanel.Width
            Me._evaluationNotePanel.Location = New Point(padding, Me._headerLabel5.Bottom + 7)
            Me._evaluatItemSheet.Location = New Point(Me._headerLabel5.Left, Me._evaluationNotePanel.Bottom + 1)
            Me._liquefyInfoProvideGroupBox.Location = New Point(Me._headerLabel5.Left, Me._evaluatItemSheet.Bottom + 8)
            ' ２段階審査:本申請は長期使用構造のフィールドを追加(仕様変更)
            If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.本申請 Then
                longTerm = True
            End If
            ' The companion label is fetched outside the If because its visibility is set for both
            ' outcomes after it.
            Dim longTermConstructionLabel As Label = CType(Me._headerLabel9.Tag, Label)
            ' With longTerm, the long-term header, its label and its panel are inserted between
            ' the liquefaction box and the 備考 header, which moves down and becomes section 7.
            ' Without longTerm, 備考 follows the liquefaction box directly as section 6.
            If longTerm Then
                Me._headerLabel9.Location = New Point(Me._headerLabel6.Left, Me._liquefyInfoProvideGroupBox.Bottom + 14) '長期使用構造等であることの確認の要否
                longTermConstructionLabel.Location = New Point(Me._headerLabel9.Left, Me._headerLabel9.Bottom) '長期使用構造等であることの確認の要否
                Me._longTermPanel.Location = New Point(Me._headerLabel9.Left, Me._headerLabel9.Bottom + 8)
                Me._headerLabel6.Location = New Point(Me._headerLabel6.Left, Me._longTermPanel.Bottom + 14)
                Me._headerLabel6.Text = "７．備考"
                ' The long-term panel is editable only in 新規 mode. The date group box also needs
                ' _longTermRadioButton checked; that radio button is set from the document later
                ' in this method, so here it is read as it stood on entry.
                Dim enabled As Boolean = Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規
                Me._longTermPanel.Enabled = enabled
                Me._longTermDateGroupBox.Enabled = (Me._longTermRadioButton.Checked And enabled)
            Else
                Me._headerLabel6.Location = New Point(Me._headerLabel6.Left, Me._liquefyInfoProvideGroupBox.Bottom + 14)
                Me._headerLabel6.Text = "６．備考"
            End If
            Me._headerLabel9.Visible = longTerm '長期使用構造等であることの確認の要否
            longTermConstructionLabel.Visible = longTerm '長期使用構造等であることの確認の要否
            Me._longTermPanel.Visible = longTerm
            ' The check panel sits 5 pixels right of the sheet and 3 pixels above its top, the
            ' same offset used on the construction path.
            Me._evaluationCheckPanel.Location = New Point(Me._evaluatItemSheet.Right + 5, Me._evaluatItemSheet.Top - 3)
            Dim label1 As Label = CType(Me._headerLabel6.Tag, Label)
            label1.Location = New Point(Me._headerLabel6.Left, Me._headerLabel6.Bottom)
            Dim label2 As Label = CType(label1.Tag, Label)
            label2.Location = New Point(Me._headerLabel6.Right + 5, label1.Top - label2.Height - 3)

        End If

        ' Re-anchors each header's companion label after its text and location changed. The IsNot
        ' Nothing and TypeOf checks skip headers whose Tag is missing or not a Label.
        If Me._headerLabel5.Tag IsNot Nothing AndAlso TypeOf Me._headerLabel5.Tag Is Label Then
            Dim label As Label = CType(Me._headerLabel5.Tag, Label)
            label.Location = New Point(Me._headerLabel5.Left, Me._headerLabel5.Bottom)
        End If
        If Me._headerLabel6.Tag IsNot Nothing AndAlso TypeOf Me._headerLabel6.Tag Is Label Then
            Dim label As Label = CType(Me._headerLabel6.Tag, Label)
            label.Location = New Point(Me._headerLabel6.Left, Me._headerLabel6.Bottom)
        End If

        ' The long-term date group box shows only when longTerm is True. In that case it goes 10
        ' pixels under the 備考 header and the memo goes 10 under it; otherwise the memo sits 10
        ' under the header.
        Me._longTermDateGroupBox.Visible = longTerm
        If longTerm Then
            Me._longTermDateGroupBox.Location = New Point(Me._memo.Left, Me._headerLabel6.Bottom + 10)
            Me._memo.Location = New Point(Me._memo.Left, Me._longTermDateGroupBox.Bottom + 10)
        Else
            Me._memo.Location = New Point(Me._memo.Left, Me._headerLabel6.Bottom + 10)
        End If

        ' The footer follows the memo's bottom, so the scrollable area ends at the last control
        ' placed above.
        Me._scrollFooter.Location = New Point(Me._scrollFooter.Left, Me._memo.Bottom)

        '-------------------------------------------------------------------------------------------------

        Me._scrollPanel.VerticalScroll.Value = 0
        ' Every scroll panel is returned to the top before its fields are refilled, so a newly
        ' opened project starts at its first field.
        Me._scrollPanelApplicants.VerticalScroll.Value = 0
        Me._scrollPanelClients.VerticalScroll.Value = 0
        Me._scrollPanelDesigners.VerticalScroll.Value = 0

        '１．住宅の名所等
        '１）代表者
        RefreshAboutPersonType(Me._applicant, 100)
        '２）代理者
        RefreshAboutBuilderType(Me._agent, 120)
        '３）建築主
        RefreshAboutBuilderType(Me._client, 130)
        '４）設計者
        RefreshAboutDesignerType(Me._designer, 140)
        '建設工事監理者・工事施工者
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
        Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            ' Supervisor and contractor blocks are filled only in construction modes. In design
            ' modes this refresh does not touch them, and their panel was hidden above.
            RefreshAboutDesignerType(Me._manager, 1000)
            RefreshAboutContractorType(Me._contractor, 1100)
        End If

        '申請者等備考
        Me._memo.Text = Me._document.ApplicationSummary. _
            GetValue(DocumentApplicationSummaryKeys.申請者等備考)
        ' When ZALLALORConstants.InstrExternalStr returns 0 or more for the memo text, the
        ' header's external-string label is shown and the memo gets ExternalStrBackColor.
        ' Otherwise the label is hidden and the memo returns to SystemColors.Window. Each memo box
        ' below follows the same rule with its own header.
        If (ZALLALORConstants.InstrExternalStr(Me._memo.Text) >= 0) Then
            SetExternalStrLabelVisible(Me._headerLabel6, True)
            Me._memo.BackColor = ExternalStrBackColor
        Else
            SetExternalStrLabelVisible(Me._headerLabel6, False)
            Me._memo.BackColor = SystemColors.Window
        End If


        '２．代表者以外の申請者
        '１）申請者１
        RefreshAboutPersonType(Me._applicantsPart1, 200)
        '２）申請者２
        RefreshAboutPersonType(Me._applicantsPart2, 210)
        '３）申請者３
        RefreshAboutPersonType(Me._applicantsPart3, 220)
        '４）申請者４
        RefreshAboutPersonType(Me._applicantsPart4, 230)
        '５）申請者５
        RefreshAboutPersonType(Me._applicantsPart5, 240)

        '代表者以外の申請者備考
        Me._applicantsMemo.Text = Me._document.ApplicationSummary. _
            GetValue(DocumentApplicationSummaryKeys.代表者以外の申請者備考)
        If (ZALLALORConstants.InstrExternalStr(Me._applicantsMemo.Text) >= 0) Then
            SetExternalStrLabelVisible(Me._headerLabelApplicantsPart6, True)
            Me._applicantsMemo.BackColor = ExternalStrBackColor
        Else
            SetExternalStrLabelVisible(Me._headerLabelApplicantsPart6, False)
            Me._applicantsMemo.BackColor = SystemColors.Window
        End If

        '第一面に表示
        Me._transfer1.Checked = _
            Me._document.ApplicationSummary. _
            GetBoolValue(DocumentApplicationSummaryKeys.申請者１第一面に表示)
        ' Each _transferN check box copies the stored 第一面に表示 boolean for applicant N; nothing else
        ' on this page is derived from them here.
        Me._transfer2.Checked = _
            Me._document.ApplicationSummary. _
            GetBoolValue(DocumentApplicationSummaryKeys.申請者２第一面に表示)
        Me._transfer3.Checked = _
            Me._document.ApplicationSummary. _
            GetBoolValue(DocumentApplicationSummaryKeys.申請者３第一面に表示)
        Me._transfer4.Checked = _
            Me._document.ApplicationSummary. _
            GetBoolValue(DocumentApplicationSummaryKeys.申請者４第一面に表示)
        Me._transfer5.Checked = _
            Me._document.ApplicationSummary. _
            GetBoolValue(DocumentApplicationSummaryKeys.申請者５第一面に表示)

        '３．代表者以外の建築主
        '１）建築主１
        RefreshAboutBuilderType(Me._clientsPart1, 300)
        '２）建築主２
        RefreshAboutBuilderType(Me._clientsPart2, 310)
        '３）建築主３
        RefreshAboutBuilderType(Me._clientsPart3, 320)
        '４）建築主４
        RefreshAboutBuilderType(Me._clientsPart4, 330)
        '５）建築主５
        RefreshAboutBuilderType(Me._clientsPart5, 340)

        '代表者以外の建築主備考
        Me._clientsMemo.Text = Me._document.ApplicationSummary. _
            GetValue(DocumentApplicationSummaryKeys.代表者以外の建築主備考)
        If (ZALLALORConstants.InstrExternalStr(Me._clientsMemo.Text) >= 0) Then
            SetExternalStrLabelVisible(Me._headerLabelClientsPart6, True)
            Me._clientsMemo.BackColor = ExternalStrBackColor
        Else
            SetExternalStrLabelVisible(Me._headerLabelClientsPart6, False)
            Me._clientsMemo.BackColor = SystemColors.Window
        End If

        '４．代表者以外の設計者
        '１）設計者１
        RefreshAboutDesignerType(Me._designersPart1, 400)
        '２）設計者２
        RefreshAboutDesignerType(Me._designersPart2, 420)
        '３）設計者３
        RefreshAboutDesignerType(Me._designersPart3, 440)
        '４）設計者４
        RefreshAboutDesignerType(Me._designersPart4, 460)
        '５）設計者５
        RefreshAboutDesignerType(Me._designersPart5, 480)

        '代表者以外の設計者備考
        Me._designersMemo.Text = Me._document.ApplicationSummary. _
            GetValue(DocumentApplicationSummaryKeys.代表者以外の設計者備考)
        If (ZALLALORConstants.InstrExternalStr(Me._designersMemo.Text) >= 0) Then
            SetExternalStrLabelVisible(Me._headerLabelDesignersPart6, True)
            Me._designersMemo.BackColor = ExternalStrBackColor
        Else
            SetExternalStrLabelVisible(Me._headerLabelDesignersPart6, False)
            Me._designersMemo.BackColor = SystemColors.Window
        End If

        '代表者以外の工事監理者
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            '１）工事監理者１
            RefreshAboutDesignerType(Me._managersPart1, 1300)
            '２）工事監理者２
            RefreshAboutDesignerType(Me._managersPart2, 1320)
            '３）工事監理者３
            RefreshAboutDesignerType(Me._managersPart3, 1340)
            '４）工事監理者４
            RefreshAboutDesignerType(Me._managersPart4, 1360)
            '５）工事監理者５
            RefreshAboutDesignerType(Me._managersPart5, 1380)

            '代表者以外の工事監理者備考
            Me._managersMemo.Text = Me._document.ApplicationSummary. _
                GetValue(DocumentApplicationSummaryKeys.代表者以外の工事監理者備考)
            ' Supervisor lists, contractor lists and their two memos are refreshed under the same
            ' construction-mode condition as the representative supervisor and contractor above.
            If (ZALLALORConstants.InstrExternalStr(Me._managersMemo.Text) >= 0) Then
                SetExternalStrLabelVisible(Me._headerLabelManagersPart6, True)
                Me._managersMemo.BackColor = ExternalStrBackColor
            Else
                SetExternalStrLabelVisible(Me._headerLabelManagersPart6, False)
                Me._managersMemo.BackColor = SystemColors.Window
            End If

            '代表者以外の工事施工者
            '１）工事施工者１
            RefreshAboutContractorType(Me._contractorPart1, 1500)
            '２）工事施工者２
            RefreshAboutContractorType(Me._contractorPart2, 1520)
            '３）工事施工者３
            RefreshAboutContractorType(Me._contractorPart3, 1540)
            '４）工事施工者４
            RefreshAboutContractorType(Me._contractorPart4, 1560)
            '５）工事施工者５
            RefreshAboutContractorType(Me._contractorPart5, 1580)

            '代表者以外の工事施工者備考
            Me._contractorsMemo.Text = Me._document.ApplicationSummary. _
                GetValue(DocumentApplicationSummaryKeys.代表者以外の工事施工者備考)
            If (ZALLALORConstants.InstrExternalStr(Me._contractorsMemo.Text) >= 0) Then
                SetExternalStrLabelVisible(Me._headerLabelContractorsPart6, True)
                Me._contractorsMemo.BackColor = ExternalStrBackColor
            Else
                SetExternalStrLabelVisible(Me._headerLabelContractorsPart6, False)
                Me._contractorsMemo.BackColor = SystemColors.Window
            End If
        End If
        '性能表示をチェックを反映
        evaluatItemSheet_Refresh()

        ' bFlag is True only in 新規 mode. Column 2 of the sheet and the check panel are enabled
        ' only then, with LockedCellColor as the disabled color; other modes disable them and use
        ' StandardCellColor. bFlag also switches the thermal label text between _select51or52 and
        ' _noSelectEvalItem and shows or hides the notes labels.
        Dim bFlag As Boolean = (Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規)

        Me._evaluatItemSheet.Columns(2).DisabledBackColor = If(bFlag, ZALLALORConstants.LockedCellColor, ZALLALORConstants.StandardCellColor)
        Me._evaluatItemSheet.Columns(2).Enabled = bFlag
        Me._evaluationCheckPanel.Enabled = bFlag

        Me._evaluationThermalLabel.Text = If(bFlag, Me._select51or52, Me._noSelectEvalItem)
        Me._evaluationNotesLabel.Visible = bFlag
        Me._evaluationNotesColorLabel.Visible = bFlag

        Me._evaluationThermaiColorLabel.Visible = bFlag
        ' Within 新規 mode, a timing at or past 再予備審査 hides the thermal label and its swatch
        ' (transparent, no border). Earlier timings show both, with a fixed color and a single
        ' border. This follows the same timing test under which evaluatItemSheet_Refresh colors
        ' the 温熱5_1 and 温熱5_2 cells.
        If bFlag Then
            If (_document.Properties.TimingOfApplication >= TimingOfApplicationKeys.再予備審査) Then
                Me._evaluationThermaiColorLabel.Visible = False
                Me._evaluationThermaiColorLabel.BackColor = Color.Transparent
                Me._evaluationThermaiColorLabel.BorderStyle = BorderStyle.None
                Me._evaluationThermalLabel.Visible = False
            Else
                Me._evaluationThermaiColorLabel.Visible = True
                Me._evaluationThermaiColorLabel.BackColor = Color.FromArgb(255, 255, 192)
                Me._evaluationThermaiColorLabel.BorderStyle = BorderStyle.FixedSingle
                Me._evaluationThermalLabel.Visible = True
            End If
        End If

        '地盤の液状化に関する情報提供フィールドがある場合は反映
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(20)) Then
            ' Only when DataDictionary holds key 20 does the stored boolean check either
            ' _liqueInfoOfferRadioButton or _liqueInfoUnOfferRadioButton. When the key is absent,
            ' neither button is changed.
            If (_document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)) Then
                Me._liqueInfoOfferRadioButton.Checked = True
            Else
                Me._liqueInfoUnOfferRadioButton.Checked = True
            End If
            ' Outside 新規 mode the second liquefaction box is enabled only while the offer button
            ' is checked. Its two radio buttons are set only when key 21 also exists, so with the
            ' un-offer button checked they keep their earlier state.
            If Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                Me._liquefyInfoProvideGroupBox2.Enabled = Me._liqueInfoOfferRadioButton.Checked
                If (Me._liqueInfoOfferRadioButton.Checked AndAlso Me._document.ApplicationSummary.DataDictionary.ContainsKey(21)) Then
                    If (_document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)) Then
                        Me._liquefyInfoRadioButton1.Checked = True
                    Else
                        Me._liquefyInfoRadioButton2.Checked = True
                    End If
                End If
            End If
        End If

        '長期使用構造等であることの確認フィールドがある場合は反映
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(1620)) Then
            ' With key 1620 present, the stored boolean chooses between the long-term and
            ' non-long-term buttons. Without that key the non-long-term button is checked.
            If (_document.ApplicationSummary.GetBoolValue( _
                DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)) Then
                '要の場合は,長期使用
                Me._longTermRadioButton.Checked = True
            Else
                Me._nonLongTermRadioButton.Checked = True
            End If
        Else
            '長期使用構造等であることの確認の要否情報が無い場合は,2段階審査開始前
            Me._nonLongTermRadioButton.Checked = True
        End If

        ' Each date picker below defaults to today. It takes the stored date only if its key
        ' exists, the string is non-empty and Date.TryParse succeeds, so an unparsable string
        ' still shows today. dtToday is reset to Date.Today before each picker.
        Dim dtToday As Date = Date.Today
        Dim dtTemp As Date
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(1621)) Then
            Dim strTemp As String
            strTemp = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日)
            dtTemp = New Date
            If (strTemp.Length > 0) Then
                If (Date.TryParse(strTemp, dtTemp)) Then
                    dtToday = dtTemp
                End If
            End If
        End If
        Me._longTermConstructionStartDate.Value = dtToday

        dtToday = Date.Today
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(1622)) Then
            Dim strTemp As String
            strTemp = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
            dtTemp = New Date
            If (strTemp.Length > 0) Then
                If (Date.TryParse(strTemp, dtTemp)) Then
                    dtToday = dtTemp
                End If
            End If
        End If
        Me._scheduledApplicationDate.Value = dtToday
        ' _beforeScheduledApplicationDate receives the scheduled date just loaded, whichever
        ' long-term radio button is checked.
        If (Me._longTermRadioButton.Checked) Then
            _beforeScheduledApplicationDate = dtToday
        Else
            _beforeScheduledApplicationDate = dtToday
        End If

        ' Both pickers use DateTimePickerFormat.Long only when key 1620 exists and its flag is
        ' True. In every other case they switch to DateTimePickerFormat.Custom.
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(1620) AndAlso _
            _document.ApplicationSummary.GetBoolValue( _
            DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)) Then
            Me._longTermConstructionStartDate.Format = DateTimePickerFormat.Long
            Me._scheduledApplicationDate.Format = DateTimePickerFormat.Long
        Else
            Me._longTermConstructionStartDate.Format = DateTimePickerFormat.Custom
            Me._scheduledApplicationDate.Format = DateTimePickerFormat.Custom
        End If

        '委任　情報項目
        If _document.ApplicationSummary.DataDictionary.ContainsKey(1640) Then
            ' If key 1640 is absent, _designHouseCheckBox defaults to checked. For keys 1641 to
            ' 1643, absence leaves the matching check box unchanged from before this refresh.
            If (_document.ApplicationSummary.GetBoolValue( _
                DocumentApplicationSummaryKeys.委任設計住宅性能評価)) Then
                Me._designHouseCheckBox.Checked = True
            Else
                Me._designHouseCheckBox.Checked = False
            End If
        Else
            Me._designHouseCheckBox.Checked = True
        End If
        If _document.ApplicationSummary.DataDictionary.ContainsKey(1641) Then
            If (_document.ApplicationSummary.GetBoolValue( _
                DocumentApplicationSummaryKeys.委任変更設計住宅性能評価)) Then
                Me._changeDesignHouseCheckBox.Checked = True
            Else
                Me._changeDesignHouseCheckBox.Checked = False
            End If
        End If
        If _document.ApplicationSummary.DataDictionary.ContainsKey(1642) Then
            If (_document.ApplicationSummary.GetBoolValue( _
                DocumentApplicationSummaryKeys.委任建築住宅性能評価)) Then
                Me._buildHouseCheckBox.Checked = True
            Else
                Me._buildHouseCheckBox.Checked = False
            End If
        End If
        If _document.ApplicationSummary.DataDictionary.ContainsKey(1643) Then
            If (_document.ApplicationSummary.GetBoolValue( _
                DocumentApplicationSummaryKeys.委任変更建築住宅性能評価)) Then
                Me._changeBuildHouseCheckBox.Checked = True
            Else
                Me._changeBuildHouseCheckBox.Checked = False
            End If
        End If


        ' 委任状入力年月日 follows the same default-to-today rule, keyed on 1644.
        dtToday = Date.Today
        If (_document.ApplicationSummary.DataDictionary.ContainsKey(1644)) Then
            Dim strTemp As String
            strTemp = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.委任状入力年月日)
            dtTemp = New Date
            If (strTemp.Length > 0) Then
                If (Date.TryParse(strTemp, dtTemp)) Then
                    dtToday = dtTemp
                End If
            End If
        End If
        Me._inputDateTimePicker.Value = dtToday

        ' The closing steps run after every value is loaded. The GotFocus handler is called
        ' directly with Nothing as its event arguments, so it must not depend on them.
        RefreshSpecifiedSubstanceEnabled()

        SetFirstActiveControl()
        ApplicationSummary_GotFocus(Me, Nothing)

    End Sub

#Region "性能表示をチェックを反映処理"
    ''' <summary>
    ''' Refills column 2 of _evaluatItemSheet and rebuilds _evaluatItemSelectList from the document.
    ''' Row r advances once for each EvaluationItemTypeKeys value other than None, in the order
    ''' Enum.GetValues returns them, so the sheet's rows must follow that same order. A cell value
    ''' comes from MustSelect, from the document-level Selected flag, or from counts across the
    ''' valid diagram rooms.
    ''' </summary>
    Private Sub evaluatItemSheet_Refresh()

        Dim _tmpTag As Integer

        '建設の時
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
        Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            _tmpTag = 1
        Else
            _tmpTag = 0
        End If

        ' bKenSetsu is True in 建設 and 変更建設 modes; in this method it only decides whether the 空気6_3
        ' row is hidden.
        Dim bKenSetsu As Boolean = (_tmpTag <> 0)

        ' _dataLoading stays True while cells are written here and is set back to False at the
        ' end.
        Me._dataLoading = True
        ' Each call starts with a new empty selection list, which gets one entry for each row
        ' whose key has a document state.
        Me._evaluatItemSelectList = New Dictionary(Of EvaluationItemTypeKeys, EvaluatCheckStats)

        With Me._evaluatItemSheet
            Dim r As Integer = 0
            Dim cbe As New GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor
            If Me._evaluatItemSelectList.Count > 0 Then
                Me._evaluatItemSelectList.Clear()
            End If

            Dim enums As Array = [Enum].GetValues(GetType(EvaluationItemTypeKeys))
            ' r counts every non-None key, including keys with no stored state, so a row with no
            ' state is skipped but keeps its place.
            For Each key As EvaluationItemTypeKeys In enums
                If key <> EvaluationItemTypeKeys.None Then
                    If key = EvaluationItemTypeKeys.空気6_3 Then
                        .Rows(r).Hidden = Not bKenSetsu
                    End If

                    Dim state As EvaluationItemSelectedState = Nothing
                    ' A key missing from the document's EvaluationItemSelectedStates leaves state
                    ' as Nothing, and its row's cell is not written.
                    If Me._document.EvaluationItemSelectedStates.Contains(key) Then
                        state = Me._document.EvaluationItemSelectedStates(key)
                    End If
                    If state IsNot Nothing Then
                        '群管理対応
                        cbe = CType((.Item(2, r).Editor), GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor)
                        cbe.ThreeState = False
                        .Item(2, r).Editor = cbe

                        Dim evaluationItemType As EvaluationItemType = _
                            FixedDatas.EvaluationItemTypes.Item(state.Key)

                        ' The item key is written to the cell Tag only when the Tag is still
                        ' empty.
                        If .Item(2, r).Tag Is Nothing Then
                            .Item(2, r).Tag = state.Key
                        End If

                        ' Before 再予備審査 timing, the 温熱5_1 and 温熱5_2 cells get _selectableColor. The
                        ' timing is read from _root.ActiveDocument, not from _document.
                        If Not _root.ActiveDocument.Properties.TimingOfApplication >= TimingOfApplicationKeys.再予備審査 Then
                            If (state.Key = EvaluationItemTypeKeys.温熱5_1 OrElse state.Key = EvaluationItemTypeKeys.温熱5_2) Then
                                .Item(2, r).BackColor = Me._selectableColor
                            End If
                        End If

                        ' MustSelect items are forced to AllCheck, given the essential color and
                        ' locked, whatever their stored Selected flag says.
                        If evaluationItemType.MustSelect Then
                            '必須項目
                            .Item(2, r).Value = EvaluatCheckStats.AllCheck
                            .Item(2, r).BackColor = Me._essentialColor
                            .Item(2, r).Lock = True
                        Else

                            .Item(2, r).Lock = False
                            ' The listed keys take their value straight from the document-level
                            ' Selected flag. Every other key is aggregated over the valid diagram
                            ' rooms when there are any.
                            Select Case state.Key
                                ' 構造安定1-1～7
                                Case EvaluationItemTypeKeys.構造1_1, EvaluationItemTypeKeys.構造1_2, _
                                        EvaluationItemTypeKeys.構造1_3, EvaluationItemTypeKeys.構造1_4, _
                                        EvaluationItemTypeKeys.構造1_5, EvaluationItemTypeKeys.構造1_6, _
                                        EvaluationItemTypeKeys.構造1_7, _
                                        EvaluationItemTypeKeys.火災2_5, EvaluationItemTypeKeys.火災2_6, _
                                        EvaluationItemTypeKeys.劣化3_1, _
                                        EvaluationItemTypeKeys.維持4_2, EvaluationItemTypeKeys.維持4_3
                                    '群管理対象外項目であれば
                                    .Item(2, r).Value = If(state.Selected, EvaluatCheckStats.AllCheck, EvaluatCheckStats.NoCheck)
                                Case Else
                                    '群管理対象項目であれば
                                    '棟/室レベルで判断
                                    If _document.DiagramRoot IsNot Nothing AndAlso _document.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
                                        Dim cChk As Integer = 0
                                        Dim cChkNot As Integer = 0
                                        ' A room counts as checked or unchecked only if it holds a
                                        ' state for this key; rooms without one add to neither
                                        ' count.
                                        For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                                            If room.EvaluationItemSelectedStates.Contains(state.Key) Then
                                                If room.EvaluationItemSelectedStates(state.Key).Selected Then
                                                    cChk = cChk + 1
                                                Else
                                                    cChkNot = cChkNot + 1
                                                End If
                                            End If
                                        Next room

                                        Dim bAllChk As Boolean = True
                                        ' Each Case compares True with a condition, so the first
                                        ' condition that holds wins. With 4 valid rooms: 4 checked
                                        ' gives AllCheck, and 4 unchecked gives NoCheck. Two
                                        ' checked and one unchecked gives PartCheck with a
                                        ' three-state editor. Three checked and none unchecked,
                                        ' because one room lacks the key, falls to Case Else and
                                        ' gives NoCheck.
                                        Select Case True
                                            Case bAllChk = (cChk = _document.DiagramRoot.Rooms.ToValidUnits.Count)
                                                .Item(2, r).Value = EvaluatCheckStats.AllCheck
                                            Case bAllChk = (cChkNot = _document.DiagramRoot.Rooms.ToValidUnits.Count)
                                                .Item(2, r).Value = EvaluatCheckStats.NoCheck
                                            Case bAllChk = (cChk > 0 And cChkNot > 0)
                                                cbe.ThreeState = True
                                                .Item(2, r).Editor = cbe
                                                .Item(2, r).Value = EvaluatCheckStats.PartCheck
                                            Case Else
                                                .Item(2, r).Value = EvaluatCheckStats.NoCheck
                                        End Select
                                    Else
                                        ' With no diagram root or no valid rooms, the
                                        ' document-level Selected flag decides the cell value.
                                        .Item(2, r).Value = If(state.Selected, EvaluatCheckStats.AllCheck, EvaluatCheckStats.NoCheck)
                                    End If
                            End Select
                        End If

                        ' The value recorded in the list is read back from the cell, so it
                        ' reflects MustSelect forcing and room aggregation.
                        Me._evaluatItemSelectList.Add(state.Key, CType(.Item(2, r).Value, EvaluatCheckStats))
                    End If
                    r = r + 1
                End If
            Next

        End With
        ' Lowered only after every row is written.
        Me._dataLoading = False
    End Sub
#End Region

#End Region

End Class
End Namespace
