' Copies the application-summary page's grid sheets, check boxes, radio buttons, date pickers and
' memo boxes into _document.ApplicationSummary, and also fills the grids back from it. Every field
' is stored under an integer DocumentApplicationSummaryKeys value, formed as a block base plus a
' fixed offset. Each Store routine and its Refresh counterpart must therefore map the same cell to
' the same offset. StorePage drives the save and picks which blocks to write from ProjectFileMode
' and TimingOfApplication. Each Refresh routine loads one sheet and ends with
' RefreshExternalStrWarningLabel, which scans the same key block to show a warning label and
' colour matching cells. Booleans are stored as the strings "True" and "False", and dates as
' yyyy/MM/dd.
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

    ''' <summary>
    ''' Writes the page's current control state into _document.ApplicationSummary. Person and
    ''' builder blocks each span ten keys from their base, so 130 covers 130 to 139. The extra
    ''' designer, manager and contractor blocks are spaced twenty apart.
    ''' </summary>
    Public Overrides Sub StorePage()
        ' The base class's store runs before any of this page's keys are written.
        MyBase.StorePage()

        'シートの編集状態を明示的にキャンセルします.
        '明示的にキャンセルしておかないと,ActiveControlの変更が_applicant→_agent→_clientと連動した時にエラーが発生します.
        '原因は解明できていません.2014/9/18
        If Not ActiveControl Is Nothing AndAlso TypeOf ActiveControl Is Sheet Then
            ' Only a Sheet that is the form's ActiveControl has its edit state touched; every
            ' other sheet is read as it stands.
            Dim activeSheet As Sheet = CType(ActiveControl, Sheet)
            If activeSheet.EditState Then
                activeSheet.EditState = False
            End If
        End If

        '-------------- 申請者 ---------------
        StoreAboutPersonType(_applicant, 100)

        '-------------- 代理者 ---------------
        StoreAboutBuilderType(_agent, 120)

        '-------------- 建築主 ---------------
        StoreAboutBuilderType(_client, 130)

        '-------------- 設計者 ---------------
        StoreAboutDesignerType(_designer, 140)

        ' In 新規 mode, EvaluationItemSelectionCompare runs after the representative applicant,
        ' agent, client and designer blocks are stored and before all remaining blocks.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            EvaluationItemSelectionCompare()
        End If

        '-------------- 建設用データ ---------------
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            '建設評価申請日
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.建設評価申請日, _applicationDate.Value.ToString("yyyy/MM/dd"))

            '-------------- 工事監理者---------------
            StoreAboutDesignerType(_manager, 1000)

            '-------------- 工事施工者 ---------------
            StoreAboutContractorType(_contractor, 1100)
        End If

        '-------------- 申請者等備考 ---------------
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者等備考, _memo.Text.Trim())

        '-------------- 代表者以外の申請者 ---------------
        StoreAboutPersonType(_applicantsPart1, 200)
        ' Extra applicants use bases 200 to 240 in steps of ten, so part 2 at 210 fills keys 210
        ' to 219 without overlapping part 1's block at 200 to 209.
        StoreAboutPersonType(_applicantsPart2, 210)
        StoreAboutPersonType(_applicantsPart3, 220)
        StoreAboutPersonType(_applicantsPart4, 230)
        StoreAboutPersonType(_applicantsPart5, 240)
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.代表者以外の申請者備考, _applicantsMemo.Text.Trim())
        '第1面に表示
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者１第一面に表示, If(_transfer1.Checked, "True", "False"))
        ' These 第一面に表示 flags are written on every save whatever the mode, so an unchecked box
        ' stores "False" instead of keeping an older value.
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者２第一面に表示, If(_transfer2.Checked, "True", "False"))
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者３第一面に表示, If(_transfer3.Checked, "True", "False"))
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者４第一面に表示, If(_transfer4.Checked, "True", "False"))
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者５第一面に表示, If(_transfer5.Checked, "True", "False"))

        '-------------- 代表者以外の建築主 ---------------
        StoreAboutBuilderType(_clientsPart1, 300)
        ' Extra builders use bases 300 to 340 in steps of ten; part 4 at 330 fills 330 to 339, the
        ' same ten-key layout RefreshAboutBuilderType reads back.
        StoreAboutBuilderType(_clientsPart2, 310)
        StoreAboutBuilderType(_clientsPart3, 320)
        StoreAboutBuilderType(_clientsPart4, 330)
        StoreAboutBuilderType(_clientsPart5, 340)
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.代表者以外の建築主備考, _clientsMemo.Text.Trim())

        '-------------- 代表者以外の設計者 ---------------
        StoreAboutDesignerType(_designersPart1, 400)
        ' Extra designer bases step by twenty. RefreshAboutDesignerType reads fourteen keys from a
        ' base, e.g. 420 to 433, so each block fits before the next base at 440.
        StoreAboutDesignerType(_designersPart2, 420)
        StoreAboutDesignerType(_designersPart3, 440)
        StoreAboutDesignerType(_designersPart4, 460)
        StoreAboutDesignerType(_designersPart5, 480)
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.代表者以外の設計者備考, _designersMemo.Text.Trim())

        '-------------- 建設用データ ---------------
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            '-------------- 代表者以外の工事監理者 ---------------
            StoreAboutDesignerType(_managersPart1, 1300)
            ' Manager blocks at 1300 to 1380 are written only in 建設 or 変更建設 mode; in any other
            ' mode their keys keep whatever the document already held.
            StoreAboutDesignerType(_managersPart2, 1320)
            StoreAboutDesignerType(_managersPart3, 1340)
            StoreAboutDesignerType(_managersPart4, 1360)
            StoreAboutDesignerType(_managersPart5, 1380)
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.代表者以外の工事監理者備考, _managersMemo.Text.Trim())

            '-------------- 代表者以外の工事施工者 ---------------
            StoreAboutContractorType(_contractorPart1, 1500)
            ' Contractor blocks at 1500 to 1580 follow the same mode rule and twenty-step spacing
            ' as the manager blocks above.
            StoreAboutContractorType(_contractorPart2, 1520)
            StoreAboutContractorType(_contractorPart3, 1540)
            StoreAboutContractorType(_contractorPart4, 1560)
            StoreAboutContractorType(_contractorPart5, 1580)
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.代表者以外の工事施工者備考, _contractorsMemo.Text.Trim())
        End If

        '-------------- 地盤の液状化に関する情報提供 ---------------

        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供, If(_liqueInfoOfferRadioButton.Checked, "True", "False"))

        ' Not binds more loosely than =, so this test is Not (mode = 新規). The choice is stored
        ' only outside 新規 mode and when _liqueInfoOfferRadioButton is checked. If neither choice
        ' button is checked, 液状化情報は申出書による keeps the value it already had.
        If Not _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 AndAlso _liqueInfoOfferRadioButton.Checked Then
            If _liquefyInfoRadioButton1.Checked Then
                _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.液状化情報は申出書による, "True")
            ElseIf _liquefyInfoRadioButton2.Checked Then
                _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.液状化情報は申出書による, "False")
            End If
        End If

        '-------------- 長期使用構造等であることの確認の要否 ---------------

        If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.長期使用構造_先行取得 Then
            ' This block runs only when TimingOfApplication is at or above 長期使用構造_先行取得 in the
            ' enum's numeric order. For earlier timings, none of its three keys is written and
            ' earlier values stay in place.
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否, If(_longTermRadioButton.Checked, "True", "False"))

            ' The two dates are stored only while _longTermRadioButton is checked. Unchecking it
            ' stores "False" for the flag but leaves any previously saved dates in the document.
            If _longTermRadioButton.Checked Then
                _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日, _longTermConstructionStartDate.Value.ToString("yyyy/MM/dd"))
                _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.認定申請予定日, _scheduledApplicationDate.Value.ToString("yyyy/MM/dd"))
            End If
        End If

        '-------------- 委任状関連 ---------------

        If _designHouseCheckBox.Checked Then
            ' Each of the four 委任 flags below is rewritten on every save, as "True" or "False"
            ' from its check box. This differs from the liquefaction choice above, which can be
            ' left untouched.
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任設計住宅性能評価, "True")
        Else
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任設計住宅性能評価, "False")
        End If

        If _changeDesignHouseCheckBox.Checked Then
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任変更設計住宅性能評価, "True")
        Else
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任変更設計住宅性能評価, "False")
        End If

        If _buildHouseCheckBox.Checked Then
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任建築住宅性能評価, "True")
        Else
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任建築住宅性能評価, "False")
        End If

        If _changeBuildHouseCheckBox.Checked Then
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任変更建築住宅性能評価, "True")
        Else
            _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任変更建築住宅性能評価, "False")
        End If

        ' The input date is written on every save, even when none of the four 委任 boxes is checked.
        _document.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.委任状入力年月日, _inputDateTimePicker.Value.ToString("yyyy/MM/dd"))

    End Sub

    ''' <summary>
    ''' Shows or hides a label reached through two Tag links. parentLabel.Tag must hold a Label
    ''' whose own Tag holds another Label, and only that last label changes visibility. If either
    ''' link is missing or is not a Label, nothing happens.
    ''' </summary>
    Private Sub SetExternalStrLabelVisible(parentLabel As System.Windows.Forms.Label, visible As Boolean)
        If TypeOf parentLabel.Tag Is System.Windows.Forms.Label AndAlso TypeOf CType(parentLabel.Tag, System.Windows.Forms.Label).Tag Is System.Windows.Forms.Label Then
            CType(CType(parentLabel.Tag, System.Windows.Forms.Label).Tag, System.Windows.Forms.Label).Visible = visible
        End If
    End Sub

    ''' <summary>
    ''' Decides from the document, not the sheet, whether any key in the inclusive range begin to
    ''' last has a non-empty value in which ZALLALORConstants.InstrExternalStr returns 0 or more.
    ''' For example, begin 100 and last 109 check up to ten keys and stop at the first hit.
    ''' </summary>
    Private Sub RefreshExternalStrWarningLabel(sheet As Sheet, begin As Integer, last As Integer)
        Dim isExternalStr As Boolean = False
        Dim key As Integer
        Dim value As String
        For key = begin To last
            value = _document.ApplicationSummary.GetValue(CType(key, DocumentApplicationSummaryKeys))
            ' Empty values are skipped before InstrExternalStr is called, so they never count as a
            ' match.
            If value.Length > 0 AndAlso ZALLALORConstants.InstrExternalStr(value) >= 0 Then
                isExternalStr = True
                Exit For
            End If
        Next

        ' Both the label toggle and the cell colouring need the sheet's Tag to hold a Label.
        ' Without one, the scan result is discarded and no cell colour changes.
        If TypeOf sheet.Tag Is System.Windows.Forms.Label Then
            Dim label As System.Windows.Forms.Label = CType(sheet.Tag, System.Windows.Forms.Label)
            SetExternalStrLabelVisible(label, isExternalStr)

            With sheet
                Dim r As Integer
                Dim c As Integer
                For r = 0 To .MaxRows - 1
                    For c = 0 To .MaxColumns - 1
                        ' Cell colouring goes by each cell's own text rather than by the document
                        ' values scanned above, and it visits every row and column of the sheet.
                        If ZALLALORConstants.InstrExternalStr(.Item(c, r).Text) >= 0 Then
                            .SetCellInfo(New Range(c, r, c, r), CellInfo.BackColor, ExternalStrBackColor)
                        ElseIf Not TypeOf (.Item(c, r).Editor) Is GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor AndAlso (Not .Item(c, r).Lock And .Item(c, r).Enabled) Then
                            .SetCellInfo(New Range(c, r, c, r), CellInfo.BackColor, System.Drawing.SystemColors.Window)
                        End If

                    Next
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Loads a person block into the sheet. Column 2, rows 0 to 8, takes offsets 0 to 5 and 7 to 9,
    ''' and cell (4,5) takes offset 6; these are the same cells StoreAboutPersonType reads. With
    ''' begin 200, the sheet shows keys 200 to 209.
    ''' </summary>
    Private Sub RefreshAboutPersonType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell

            '電話番号
            cell = .Item(2, 0)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys))

            '  fax
            cell = .Item(2, 1)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys))

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys))

            '  姓又は名称2(役職名)
            cell = .Item(2, 3)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys))

            '  郵便番号
            cell = .Item(2, 4)
            ' The postcode cell is filled through Text, matching the store side, which reads Text
            ' and turns BlankZipCodeString into an empty string.
            cell.Text = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys))

            '  のうち国外住所
            cell = .Item(2, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys))
            cell = .Item(4, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys))

            '  住所1
            cell = .Item(2, 6)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys))

            '  住所2
            cell = .Item(2, 7)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys))

            '  住所3
            cell = .Item(2, 8)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys))

            ' The warning check covers the same ten keys and runs after every cell is filled, so
            ' the colouring sees the freshly loaded text.
            RefreshExternalStrWarningLabel(sheets, begin, begin + 9)

        End With

    End Sub

    ''' <summary>
    ''' Loads a builder block with the same cell-to-offset layout as RefreshAboutPersonType,
    ''' matching StoreAboutBuilderType; base 130, for example, fills from keys 130 to 139.
    ''' </summary>
    Private Sub RefreshAboutBuilderType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell

            '電話番号
            cell = .Item(2, 0)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys))

            '  fax
            cell = .Item(2, 1)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys))

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys))

            '  姓又は名称2(役職名)
            cell = .Item(2, 3)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys))

            '  郵便番号
            cell = .Item(2, 4)
            cell.Text = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys))

            '  のうち国外住所
            cell = .Item(2, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys))
            cell = .Item(4, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys))

            '  住所1
            cell = .Item(2, 6)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys))

            '  住所2
            cell = .Item(2, 7)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys))

            '  住所3
            cell = .Item(2, 8)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys))

            RefreshExternalStrWarningLabel(sheets, begin, begin + 9)

        End With

    End Sub

    ''' <summary>
    ''' Loads a fourteen-key designer block, begin to begin+13. Offset 0 goes to (2,1), and offset 1
    ''' to the combo at (2,0). Offsets 2 and 3 go to (3,0) and (5,0), and offset 4 to (2,2). Offset
    ''' 5 goes to the combo at (2,3), and offsets 6 and 7 to (3,3) and (5,3). Offset 8 fills the
    ''' postcode, offsets 9 and 10 fill (2,5) and (4,5), and offsets 11 to 13 fill rows 6 to 8.
    ''' </summary>
    Private Sub RefreshAboutDesignerType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell
            Dim value As String = ""

            '資格
            cell = .Item(2, 1)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys))
            cell = .Item(2, 0)
            value = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys))
            ' The stored value is expected to be the enum key's integer as text. A numeric value
            ' selects the combo entry whose Key, passed through CInt, prints the same, and shows
            ' that entry's ToString; for example, "2" picks the item keyed 2. A numeric value with
            ' no matching item leaves the cell unchanged, and a non-numeric one sets Value to -1.
            If IsNumeric(value) Then
                Dim itemValue As Object
                Dim item As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys)
                ' The cast requires cell (2,0) to carry a ComboBoxEditor whose items are
                ' DataFixedKeyObjectItem entries of ArchitectLicenseTypes.
                For Each itemValue In CType(cell.Editor, GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor).Items
                    item = CType(itemValue, DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys))
                    If CInt(item.Key).ToString = value Then
                        cell.Text = itemValue.ToString
                        Exit For
                    End If
                Next
            Else
                cell.Value = -1
            End If

            '電話番号
            cell = .Item(3, 0)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys))

            '  fax
            cell = .Item(5, 0)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys))

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys))

            '  事務所登録
            cell = .Item(2, 3)
            value = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys))
            ' The office-registration combo at (2,3) follows the same matching rule, using
            ' ArchitectsOfficeTypes items against offset 5.
            If IsNumeric(value) Then
                Dim itemValue As Object
                Dim item As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys)
                For Each itemValue In CType(cell.Editor, GrapeCity.Win.ElTabelleSheet.Editors.ComboBoxEditor).Items
                    item = CType(itemValue, DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys))
                    If CInt(item.Key).ToString = value Then
                        cell.Text = itemValue.ToString
                        Exit For
                    End If
                Next
            Else
                cell.Value = -1
            End If

            '登録番号
            cell = .Item(3, 3)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys))

            '  fax
            cell = .Item(5, 3)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys))

            '郵便番号
            cell = .Item(2, 4)
            ' The postcode sits at offset 8 here, filled through Text like the other blocks'
            ' postcodes.
            cell.Text = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys))

            '  のうち国外住所
            cell = .Item(2, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys))
            cell = .Item(4, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 10, DocumentApplicationSummaryKeys))

            '  住所1
            cell = .Item(2, 6)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 11, DocumentApplicationSummaryKeys))

            '  住所2
            cell = .Item(2, 7)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 12, DocumentApplicationSummaryKeys))

            '  住所3
            cell = .Item(2, 8)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 13, DocumentApplicationSummaryKeys))

            ' The warning scan covers all fourteen designer keys; base 400, for example, checks
            ' 400 to 413.
            RefreshExternalStrWarningLabel(sheets, begin, begin + 13)

        End With

    End Sub

    ''' <summary>
    ''' Loads a ten-key contractor block in its own layout. Offsets 0 to 2 go to column 2, rows 0 to
    ''' 2. Offset 3 goes to (5,2), offset 4 to (2,3) through Text, offset 5 to (2,4), and offset 6
    ''' to (4,4). Offsets 7 to 9 fill rows 5 to 7. Base 1520 therefore reads 1520 to 1529.
    ''' </summary>
    Private Sub RefreshAboutContractorType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell
            Dim value As String = ""

            '電話番号
            cell = .Item(2, 0)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys))

            '  fax
            cell = .Item(2, 1)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys))

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys))

            '  報告者の場合は記名押印
            cell = .Item(5, 2)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys))

            '  姓又は名称2(役職名)
            cell = .Item(2, 3)
            cell.Text = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys))

            '  郵便番号
            cell = .Item(2, 4)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys))

            '  のうち国外住所
            cell = .Item(4, 4)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys))

            '  住所1
            cell = .Item(2, 5)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys))

            '  住所2
            cell = .Item(2, 6)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys))

            '  住所3
            cell = .Item(2, 7)
            cell.Value = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys))

            ' The warning scan covers the same ten contractor keys just loaded.
            RefreshExternalStrWarningLabel(sheets, begin, begin + 9)

        End With

    End Sub

    ''' <summary>
    ''' Saves a person block by reading each cell's Text into begin+0 to begin+9, in the layout
    ''' RefreshAboutPersonType fills. Every key of the block is overwritten on each save, so a blank
    ''' cell stores its blank text.
    ''' </summary>
    Private Sub StoreAboutPersonType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell

            '電話番号
            cell = .Item(2, 0)
            _document.ApplicationSummary.SetValue(CType(begin + 0, DocumentApplicationSummaryKeys), cell.Text)

            '  fax
            cell = .Item(2, 1)
            _document.ApplicationSummary.SetValue(CType(begin + 1, DocumentApplicationSummaryKeys), cell.Text)

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            _document.ApplicationSummary.SetValue(CType(begin + 2, DocumentApplicationSummaryKeys), cell.Text)

            '  姓又は名称2(役職名)
            cell = .Item(2, 3)
            _document.ApplicationSummary.SetValue(CType(begin + 3, DocumentApplicationSummaryKeys), cell.Text)

            '  郵便番号
            cell = .Item(2, 4)
            ' A postcode whose text equals BlankZipCodeString is stored as an empty string, so
            ' that text is not written to the document.
            _document.ApplicationSummary.SetValue(CType(begin + 4, DocumentApplicationSummaryKeys), If(cell.Text = BlankZipCodeString, "", cell.Text))

            '  のうち国外住所
            cell = .Item(2, 5)
            _document.ApplicationSummary.SetValue(CType(begin + 5, DocumentApplicationSummaryKeys), cell.Text)
            cell = .Item(4, 5)
            _document.ApplicationSummary.SetValue(CType(begin + 6, DocumentApplicationSummaryKeys), cell.Text)

            '  住所1
            cell = .Item(2, 6)
            _document.ApplicationSummary.SetValue(CType(begin + 7, DocumentApplicationSummaryKeys), cell.Text)

            '  住所2
            cell = .Item(2, 7)
            _document.ApplicationSummary.SetValue(CType(begin + 8, DocumentApplicationSummaryKeys), cell.Text)

            '  住所3
            cell = .Item(2, 8)
            _document.ApplicationSummary.SetValue(CType(begin + 9, DocumentApplicationSummaryKeys), cell.Text)

        End With

    End Sub

    ''' <summary>
    ''' Saves a builder block with the same layout as StoreAboutPersonType. StorePage places the
    ''' agent at 120 (keys 120 to 129) and the client at 130 (keys 130 to 139), so the two blocks
    ''' sit side by side.
    ''' </summary>
    Private Sub StoreAboutBuilderType(sheets As Sheet, begin As Integer)

        With sheets
            Dim cell As Cell

            '電話番号
            cell = .Item(2, 0)
            _document.ApplicationSummary.SetValue(CType(begin + 0, DocumentApplicationSummaryKeys), cell.Text)

            '  fax
            cell = .Item(2, 1)
            _document.ApplicationSummary.SetValue(CType(begin + 1, DocumentApplicationSummaryKeys), cell.Text)

            '  姓又は名称(事務所名)
            cell = .Item(2, 2)
            _document.ApplicationSummary.SetValue(CType(begin + 2, DocumentApplicationSummaryKeys), cell.Text)

            '  姓又は名称2(役職名)
            cell = .Item(2, 3)
            _document.ApplicationSummary.SetValue(CType(begin + 3, DocumentApplicationSummaryKeys), cell.Text)

            '  郵便番号
            cell = .Item(2, 4)
            ' The same postcode rule applies: text equal to BlankZipCodeString is saved as an
            ' empty string.
            _document.ApplicationSummary.SetValue(CType(begin + 4, DocumentApplicationSummaryKeys), If(cell.Text = BlankZipCodeString, "", cell.Text))

            '  のうち国外住所
            cell = .Item(2, 5)
            _document.ApplicationSummary.SetValue(CType(begin + 5, DocumentApplicationSummaryKeys), cell.Text)
            cell = .Item(4, 5)
            _document.ApplicationSummary.SetValue(CType(begin + 6, DocumentApplicationSummaryKeys), cell.Text)

            '  住所1
            cell = .Item(2, 6)
            _document.ApplicationSummary.SetValue(CType(begin + 7, DocumentApplicationSummaryKeys), cell.Text)

            '  住所2
            cell = .Item(2, 7)
            _document.ApplicationSummary.SetValue(CType(begin + 8, DocumentApplicationSummaryKeys), cell.Text)

            '  住所3
            cell = .Item(2, 8)
            _document.ApplicationSummary.SetValue(CType(begin + 9, DocumentApplicationSummaryKeys), cell.Text)
        End With

    End Sub

End Class
End Namespace
