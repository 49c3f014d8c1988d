' Copies the designer and design-build contractor grid cells into the document's application
' summary under consecutive summary keys. Combo box picks are stored as their fixed key numbers,
' and a blank zip code placeholder is stored as empty text. A comparison routine turns those
' stored key numbers back into combo item text so they can be checked against the backup summary.
' Before a menu button click, it checks the 5-1/5-2 thermal items and the liquefaction information
' radio buttons, cancelling and moving focus when either is missing. Focus and tab events set
' tooltips, Tab navigation, scroll positions and the power-of-attorney labels, and the evaluation
' item selections are stored and can be pushed down to every valid room unit.
Imports Belsara.Utilitys
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase


#Region "表紙「申請者等の概要」シートに対するデータストア関連メソッド"

#Region "データストア"

#Region "設計者"
    ''' <summary>
    ''' Writes fourteen values to keys begin+0 through begin+13, so the caller's begin must point at
    ''' the first key of one designer block whose enum members follow in this exact order. Cells are
    ''' addressed as (column, row). The offsets do not follow row order: begin+0 comes from column 2
    ''' row 1, and begin+1 comes from the combo in column 2 row 0.
    ''' </summary>
    Private Sub StoreAboutDesignerType(ByVal sheets As Sheet, ByVal begin As Integer)
        Dim cell As Cell

        cell = sheets(2, 1)
        _document.ApplicationSummary.SetValue(CType(begin + 0, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 0)
        ' An empty combo is stored as "" rather than a key. Otherwise the cell value is the
        ' selected item's index held as a Double. For example, a value of 2.0 becomes CInt 2, so
        ' Items(2) is cast to its typed item, and if that item's Key converts to 5 the text "5" is
        ' stored.
        If cell.Value Is Nothing Then
            _document.ApplicationSummary.SetValue(CType(begin + 1, DocumentApplicationSummaryKeys), "")
        Else
            Dim designerEditor = DirectCast(cell.Editor, ComboBoxEditor)
            Dim designer As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) = _
                DirectCast(designerEditor.Items(CInt(DirectCast(cell.Value, Double))), DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys))
            _document.ApplicationSummary.SetValue(CType(begin + 1, DocumentApplicationSummaryKeys), CType(designer.Key, Int32).ToString())
        End If

        cell = sheets(3, 0)
        _document.ApplicationSummary.SetValue(CType(begin + 2, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(5, 0)
        _document.ApplicationSummary.SetValue(CType(begin + 3, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 2)
        _document.ApplicationSummary.SetValue(CType(begin + 4, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 3)
        ' Same translation as the license combo above, using the office type items of column 2 row
        ' 3 for key begin+5.
        If cell.Value Is Nothing Then
            _document.ApplicationSummary.SetValue(CType(begin + 5, DocumentApplicationSummaryKeys), "")
        Else
            Dim officeEditor = DirectCast(cell.Editor, ComboBoxEditor)
            Dim office As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) = _
                DirectCast(officeEditor.Items(CInt(DirectCast(cell.Value, Double))), DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys))
            _document.ApplicationSummary.SetValue(CType(begin + 5, DocumentApplicationSummaryKeys), CType(office.Key, Int32).ToString())
        End If

        cell = sheets(3, 3)
        _document.ApplicationSummary.SetValue(CType(begin + 6, DocumentApplicationSummaryKeys), cell.Text)


        cell = sheets(5, 3)
        _document.ApplicationSummary.SetValue(CType(begin + 7, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 4)
        ' A cell whose text equals BlankZipCodeString is saved as empty, so an unfilled zip code
        ' never reaches the document as the placeholder text.
        _document.ApplicationSummary.SetValue(CType(begin + 8, DocumentApplicationSummaryKeys), If(cell.Text = BlankZipCodeString, "", cell.Text))

        cell = sheets(2, 5)
        _document.ApplicationSummary.SetValue(CType(begin + 9, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(4, 5)
        _document.ApplicationSummary.SetValue(CType(begin + 10, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 6)
        _document.ApplicationSummary.SetValue(CType(begin + 11, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 7)
        _document.ApplicationSummary.SetValue(CType(begin + 12, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 8)
        _document.ApplicationSummary.SetValue(CType(begin + 13, DocumentApplicationSummaryKeys), cell.Text)


    End Sub
#End Region

#Region "設計施工者"
    ''' <summary>
    ''' Writes ten plain text values to keys begin+0 through begin+9 with no combo translation. The
    ''' zip code at column 2 row 3 (offset 4) follows the same placeholder-to-empty rule as the
    ''' designer block.
    ''' </summary>
    Private Sub StoreAboutContractorType(ByVal sheets As Sheet, ByVal begin As Integer)

        Dim cell As Cell

        cell = sheets(2, 0)
        _document.ApplicationSummary.SetValue(CType(begin + 0, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 1)
        _document.ApplicationSummary.SetValue(CType(begin + 1, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 2)
        _document.ApplicationSummary.SetValue(CType(begin + 2, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(5, 2)
        _document.ApplicationSummary.SetValue(CType(begin + 3, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 3)
        _document.ApplicationSummary.SetValue(CType(begin + 4, DocumentApplicationSummaryKeys), If(cell.Text = BlankZipCodeString, "", cell.Text))

        cell = sheets(2, 4)
        _document.ApplicationSummary.SetValue(CType(begin + 5, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(4, 4)
        _document.ApplicationSummary.SetValue(CType(begin + 6, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 5)
        _document.ApplicationSummary.SetValue(CType(begin + 7, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 6)
        _document.ApplicationSummary.SetValue(CType(begin + 8, DocumentApplicationSummaryKeys), cell.Text)

        cell = sheets(2, 7)
        _document.ApplicationSummary.SetValue(CType(begin + 9, DocumentApplicationSummaryKeys), cell.Text)


    End Sub
#End Region


#End Region


#Region "再読込み ... 【資格・資格2】が修正されていればTrue"
    ''' <summary>
    ''' Returns True when the current text differs from the backup summary's value for the key. For
    ''' the two license keys the backup holds the integer key text written by
    ''' StoreAboutDesignerType, while currentValue is display text, so the backup is first mapped to
    ''' the matching combo item's ToString. Any other key is compared as stored.
    ''' </summary>
    Private Function modified(ByVal targetKey As DocumentApplicationSummaryKeys, ByVal currentValue As String) As Boolean
        Dim backupValue As String

        With _document
            backupValue = .BackupApplicationSummary.GetValue(targetKey)

            Select Case targetKey
                Case DocumentApplicationSummaryKeys.設計者資格

                    ' A non-numeric backup, such as an empty one, becomes "", so it matches a
                    ' blank current cell. If no item's key matches the number, backupValue keeps
                    ' the number text.
                    If IsNumeric(backupValue) Then
                        ' Uses the items of column 2 row 0, the same cell StoreAboutDesignerType
                        ' reads for the license key. For example, a backup of "3" matches the item
                        ' whose Key converts to 3, and that item's text replaces the backup for
                        ' the comparison.
                        For Each value In DirectCast(_designersPart1(2, 0).Editor, ComboBoxEditor).Items
                            Dim data As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) = DirectCast(value, DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys))
                            If CType(data.Key, Int32).ToString() = backupValue Then
                                backupValue = value.ToString()
                                Exit For
                            End If
                        Next
                    Else
                        backupValue = ""
                    End If

                Case DocumentApplicationSummaryKeys.設計者事務所資格

                    If IsNumeric(backupValue) Then
                        ' Uses the items of column 2 row 3, the cell read for the office license
                        ' key.
                        For Each value In DirectCast(_designersPart1(2, 3).Editor, ComboBoxEditor).Items
                            Dim data As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) = DirectCast(value, DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys))
                            If CType(data.Key, Int32).ToString() = backupValue Then
                                backupValue = value.ToString()
                                Exit For
                            End If
                        Next
                    Else
                        backupValue = ""
                    End If

            End Select

            Return currentValue <> backupValue

        End With

    End Function
#End Region

#Region "メニューボタンクリック前の入力チェック"
    ''' <summary>
    ''' [5 温熱環境に関すること] 温熱5－1 断熱等性能等級、5－2 一次エネルギー消費量等級で「適」にチェックが入っていない場合
    ''' エラーメッセージを表示してフォーカスを移動
    ''' </summary>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)

        ' Scans column 2 of the evaluation sheet for the rows tagged 5-1 and 5-2 and reads their
        ' cell values as check states. The 5-1 row index is kept so the error focus can land on
        ' it.
        With _evaluatItemSheet
            ' [5-1 断熱等性能等級]、[5-2 一次エネルギー消費量等級]の選択状態をチェックする
            Dim isChecked As Boolean = False
            Dim errorRowIndex As Integer = 0
            Dim evaluatCheckStat51 As EvaluatCheckStats = EvaluatCheckStats.none
            Dim evaluatCheckStat52 As EvaluatCheckStats = EvaluatCheckStats.none
            For index As Integer = 0 To .MaxRows - 1
                If .Item(2, index).Tag IsNot Nothing Then
                    Select Case DirectCast(.Item(2, index).Tag, EvaluationItemTypeKeys)
                        Case EvaluationItemTypeKeys.温熱5_1
                            errorRowIndex = index
                            evaluatCheckStat51 = CType(CShort(.Item(2, index).Value), EvaluatCheckStats)
                        Case EvaluationItemTypeKeys.温熱5_2
                            evaluatCheckStat52 = CType(CShort(.Item(2, index).Value), EvaluatCheckStats)
                    End Select
                    ' Stops scanning once both states are known to be non-none, which saves
                    ' walking the remaining rows.
                    If evaluatCheckStat51 <> EvaluatCheckStats.none AndAlso evaluatCheckStat52 <> EvaluatCheckStats.none Then
                        Exit For
                    End If
                End If
            Next

            ' [5-1] ,[5-2] のいずれかがすべて"適"、または両方が一部"適"でなければエラー
            isChecked = evaluatCheckStat51 = EvaluatCheckStats.AllCheck OrElse
                evaluatCheckStat52 = EvaluatCheckStats.AllCheck OrElse
                (evaluatCheckStat51 = EvaluatCheckStats.PartCheck And evaluatCheckStat52 = EvaluatCheckStats.PartCheck)
            ' The check passes when either item is AllCheck, or when both are PartCheck. For
            ' example, 5-1 PartCheck with 5-2 none fails, while 5-1 none with 5-2 AllCheck passes.
            If Not isChecked Then
                Dim errorTitle As String = "必須項目未選択エラー"
                Dim errorMessage As String =
                    "評価表示項目「5 温熱環境に関すること」では、" & Chr(13) & Chr(10) &
                    "[5-1 断熱等性能等級] または [5-2 一次エネルギー消費量等級]の" & Chr(13) & Chr(10) &
                    "いずれかを必ず選択してください。"
                MessageBox.Show(errorMessage, errorTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cancel = True
                ' Switches to tab 0 and puts the cursor on column 2 of the 5-1 row. If no 5-1 row
                ' was found, errorRowIndex is still 0.
                _tabControl.SelectedIndex = 0
                _evaluatItemSheet.ActivePosition = New Position(2, errorRowIndex)
                _evaluatItemSheet.Focus()
            End If
        End With

        ' The liquefaction check runs only when the thermal check passed, so one click shows at
        ' most one error message.
        If cancel = False Then

            ' 「地盤の液状化に関する情報提供の有無」のチェックが入っていない場合はエラー
            If _liqueInfoOfferRadioButton.Checked = False AndAlso
                _liqueInfoUnOfferRadioButton.Checked = False Then

                Dim errorTitle2 As String = "必須項目未選択エラー"
                Dim errorMessage2 As String =
                    "地盤の液状化に関する情報提供の有無は必ず選択してください。"

                MessageBox.Show(errorMessage2, errorTitle2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cancel = True
            End If
        End If

        ' Runs on every path, whether or not the click was cancelled.
        Me.ImeMode = ImeMode.Hiragana

    End Sub

#End Region

#End Region

#Region "イベント"

#Region "フォームイベント"

#Region "on GotFocus "
    ''' <summary>
    ''' フォーカスが当たったときの処理
    ''' </summary>
    Private Sub ApplicationSummary_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' ツールチップ設定
        With tipsForSummary
            ' Tooltips are set again on every focus gain, on both the header label and the grid it
            ' describes.
            Dim msg As String

            ' ■設計者
            msg = ""
            msg += "設計者が建築士事務所に所属しているときはそれぞれ建築士事務所のものを、設計者が建築士事務所に" & vbNewLine
            msg += "属していないときはそれぞれ設計者のもの（所在地は住所とします。）を記載してください。"
            .SetToolTip(_headerLabel4, msg)
            .SetToolTip(_designer, msg)

            ' ■変更内容
            msg = ""
            msg += "【変更申請の場合のみ】" & vbNewLine
            msg += "「申請者等の概要」の変更があった場合は、ここに変更の概要について記載してください。"
            .SetToolTip(_headerLabel6, msg)
            .SetToolTip(_memo, msg)

        End With

        ' Tabキーによる画面すべてのコントロールのアクティブ化許可
        _applicant.ProcessTabKey = True
        ' Each grid on every tab gets ProcessTabKey, so Tab can move focus out of the grids
        ' instead of staying inside them.
        _agent.ProcessTabKey = True
        _client.ProcessTabKey = True
        _designer.ProcessTabKey = True
        _applicantsPart1.ProcessTabKey = True
        _applicantsPart2.ProcessTabKey = True
        _applicantsPart3.ProcessTabKey = True
        _applicantsPart4.ProcessTabKey = True
        _applicantsPart5.ProcessTabKey = True
        _clientsPart1.ProcessTabKey = True
        _clientsPart2.ProcessTabKey = True
        _clientsPart3.ProcessTabKey = True
        _clientsPart4.ProcessTabKey = True
        _clientsPart5.ProcessTabKey = True
        _designersPart1.ProcessTabKey = True
        _designersPart2.ProcessTabKey = True
        _designersPart3.ProcessTabKey = True
        _designersPart4.ProcessTabKey = True
        _designersPart5.ProcessTabKey = True
        _evaluatItemSheet.ProcessTabKey = True
        _manager.ProcessTabKey = True
        _contractor.ProcessTabKey = True
    End Sub

#End Region

#End Region


#Region "タブコントロールイベント"
    '本イベントにタブコントロール選択変更後の表示設定処理を追加
    ''' <summary>タブコントロール Click イベント</summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub _tabControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _tabControl.Click

        'タブコントロール初期表示設定処理を呼ぶ
        SetFirstActiveControl()

    End Sub

    ''' <summary>【申請者等】タブコントロール初期表示設定処理</summary>
    Private Sub SetFirstActiveControl()

        ' Stays False unless the power-of-attorney page is selected, which keeps the precaution
        ' button visible only on that tab. The selected tab is found by matching its Name against
        ' each page's Name.
        Dim isVisiblePowerOfAttorneyPage As Boolean = False
        Dim tmpString As String

        ' ■「住宅性能評価書 Tab」の表示位置設定
        If _tabControl.SelectedTab.Name = _pageDefault.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanel.AutoScrollPosition = New Point(0, 0)

            'カーソルを先頭位置にセットする
            _evaluatItemSheet.ActivePosition = New Position(2, 0)

            ' For each page the panel is scrolled to the top before it becomes the active control.
            ' This page also places the evaluation sheet cursor at column 2 row 0.
            Me.ActiveControl = _scrollPanel


            ' ■「申請者等 Tab」の表示位置設定
        ElseIf _tabControl.SelectedTab.Name = _pageApplicant.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelApplicants.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelApplicants


            ' ■「施主 Tab」の表示位置設定
        ElseIf _tabControl.SelectedTab.Name = _pageClient.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelClients.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelClients


            ' ■【設計者】Tab
        ElseIf _tabControl.SelectedTab.Name = _pageDesigner.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelDesigners.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelDesigners

            ' ■【工事監理者】Tab
        ElseIf _tabControl.SelectedTab.Name = _pageManager.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelManagers.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelManagers


            ' ■【設計施工者】Tab
        ElseIf _tabControl.SelectedTab.Name = _pageContractor.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelConstractors.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelConstractors

            ' ■【委任状】Tab
        ElseIf _tabControl.SelectedTab.Name = _pagePowerOfAttorney.Name Then

            ' Panelのスクロール位置を先頭に設定
            _scrollPanelAttorneys.AutoScrollPosition = New Point(0, 0)

            Me.ActiveControl = _scrollPanelAttorneys

            ' ■委任状の設定処理
            ' プロパティ設定は書類の保存状態に依存する
            _buildingNameLabel.Text = _document.Properties.SubjectName

            ' The building address label joins the prefecture, city and town place-name values
            ' with no separator, then a line break, then the lot number.
            tmpString = ""
            tmpString += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            tmpString += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            tmpString += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            tmpString += vbNewLine
            tmpString += _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)

            _buildingAddressLabel.Text = tmpString
            ' The proxy and applicant labels are read from the live grids (company at row 1, name
            ' at row 3), not from the stored document. They therefore show the grid contents at
            ' the moment the tab is clicked.
            _proxyCompanyLabel.Text = _agent(2, 1).Text
            _proxyNameLabel.Text = _agent(2, 3).Text
            tmpString = ""
            ' The applicant address joins column 2 row 5, column 4 row 5 and column 2 row 6, then
            ' a line break and column 2 row 7.
            tmpString += _applicant(2, 5).Text
            tmpString += _applicant(4, 5).Text
            tmpString += _applicant(2, 6).Text
            tmpString += vbNewLine
            tmpString += _applicant(2, 7).Text
            _applicantAddressLabel.Text = tmpString
            _applicantCompanyLabel.Text = _applicant(2, 1).Text
            _applicantNameLabel.Text = _applicant(2, 3).Text


            isVisiblePowerOfAttorneyPage = True
        End If

        ' Applied on every tab change, so leaving the power-of-attorney page hides the button
        ' again.
        _makeAttorneysPrecautionButton.Visible = isVisiblePowerOfAttorneyPage
    End Sub

#End Region


#End Region

#Region "表紙の選択されている住戸の評価項目をキープする配列に格納するメソッド"

    ''' <summary>
    ''' 選択されている評価項目を保存するメソッド
    ''' </summary>
    Private Sub StoreEvaluationItemSelection()
        ' Skips rows with no tag or with a tag that is not an evaluation item key. Only a cell
        ' value of exactly 1 marks an item as selected; any other value clears its Selected flag.
        With _evaluatItemSheet
            For i As Integer = 0 To .MaxRows - 1
                If .Item(2, i).Tag Is Nothing OrElse Not TypeOf .Item(2, i).Tag Is EvaluationItemTypeKeys Then
                    Continue For
                End If
                Dim key As EvaluationItemTypeKeys = DirectCast(.Item(2, i).Tag, EvaluationItemTypeKeys)
                ' 編集不可能の空気6_3は処理対象外
                If key = EvaluationItemTypeKeys.空気6_3 Then
                    Continue For
                End If
                _document.EvaluationItemSelectedStates(key).Selected = CShort(.Item(2, i).Value) = 1
            Next
        End With

    End Sub

    ''' <summary>
    ''' 選択されている評価項目と住戸ごとに選択されている項目との比較を行うメソッド
    ''' </summary>
    Private Sub EvaluationItemSelectionCompare()
        ' The comparison and prompt happen only when a diagram exists with at least one valid
        ' unit; otherwise the selections are simply stored. Every path ends with
        ' RefreshBuildingDocumentSelection, including a "No" answer.
        If _root.ActiveDocument.DiagramRoot IsNot Nothing AndAlso _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
            ' 評価項目のデフォルト選択が変更されているかのチェック
            Dim isDefaultselected As Boolean = False
            With _evaluatItemSheet
                For i As Integer = 0 To .MaxRows - 1
                    If .Item(2, i).Tag IsNot Nothing Then
                        Dim key As EvaluationItemTypeKeys = DirectCast(.Item(2, i).Tag, EvaluationItemTypeKeys)
                        Dim checkStat As EvaluatCheckStats
                        Select Case key
                            ' The listed keys never set the flag. isDefaultselected is still False
                            ' when they are reached, because the loop exits as soon as the flag
                            ' becomes True.
                            Case EvaluationItemTypeKeys.None,
                                 EvaluationItemTypeKeys.構造1_1,
                                 EvaluationItemTypeKeys.構造1_2,
                                 EvaluationItemTypeKeys.構造1_3,
                                 EvaluationItemTypeKeys.構造1_4,
                                 EvaluationItemTypeKeys.構造1_5,
                                 EvaluationItemTypeKeys.構造1_6,
                                 EvaluationItemTypeKeys.構造1_7,
                                 EvaluationItemTypeKeys.火災2_5,
                                 EvaluationItemTypeKeys.火災2_6,
                                 EvaluationItemTypeKeys.劣化3_1,
                                 EvaluationItemTypeKeys.維持4_1,
                                 EvaluationItemTypeKeys.維持4_2,
                                 EvaluationItemTypeKeys.維持4_3
                                ' デフォルト選択からの変更については未チェックとする

                            Case Else

                                ' Compares the current cell state with this key's entry in
                                ' _evaluatItemSelectList, and the first difference ends the scan.
                                checkStat = CType(CShort(.Item(2, i).Value), EvaluatCheckStats)
                                ' 変更されているか
                                isDefaultselected = _evaluatItemSelectList(key) <> checkStat

                        End Select

                        If isDefaultselected Then
                            Exit For
                        End If
                    End If
                Next
            End With

            ' On "Yes", the sheet's selections are stored first. Then, for each valid room and
            ' each enum value except 空気6_3 that the room contains, the room's Selected flag is
            ' overwritten from the active document, and the group selection is refreshed. On "No",
            ' nothing is stored, so the changes made here are dropped.
            If isDefaultselected Then
                Dim OkCancelBtn As String = "性能表示項目の選択が変更されています。" & vbNewLine & vbNewLine &
                "住戸ごとに選択した性能表示項目を取り消して変更を反映しますか?" & vbNewLine &
                "※「いいえ」を選んだ場合、ここで変更した性能表示項目の選択は保存されません。"
                If System.Windows.Forms.MessageBox.Show(OkCancelBtn, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                    ' 選択されている評価項目をキープする配列に格納する
                    Me.Cursor = Cursors.WaitCursor
                    ' Must run before the room loop, because the loop copies the flags that this
                    ' call has just written.
                    StoreEvaluationItemSelection()

                    ' キープされている住戸ごとに選択されている項目を取得し順々にキープされた評価項目の選択と一致するかを比較する
                    Dim evaluationitems As Array = [Enum].GetValues(GetType(EvaluationItemTypeKeys))
                    For Each room As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits
                        For Each item As EvaluationItemTypeKeys In evaluationitems
                            If item <> EvaluationItemTypeKeys.空気6_3 AndAlso room.EvaluationItemSelectedStates.Contains(item) Then
                                room.EvaluationItemSelectedStates(item).Selected = _
                                _root.ActiveDocument.EvaluationItemSelectedStates(item).Selected
                            End If
                        Next
                    Next
                    _document.RefreshGroupDocumentSelection()
                    Me.Cursor = Cursors.Default
                End If
            Else
                ' 選択されている評価項目をキープする配列に格納する
                StoreEvaluationItemSelection()
            End If
        Else
            ' 選択されている評価項目をキープする配列に格納する
            StoreEvaluationItemSelection()
        End If

        ' 建築物当たりの性能表示項目の選択を行う
        _document.RefreshBuildingDocumentSelection()

    End Sub
#End Region


End Class
End Namespace
