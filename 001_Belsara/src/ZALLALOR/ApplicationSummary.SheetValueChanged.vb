' Recolors cells in the application summary's grid sheets as the user edits them. On the
' designer-type sheets it also swaps the editor and label of the qualification row when the
' license type cell changes. Each handler reacts to the ValueChanged event of one or more sheets,
' casts the sender back to a Sheet and reads the edited cell by column and row. Only when the
' document's ProjectFileMode is 変更 does it pass a DocumentApplicationSummaryKeys value, chosen
' from the row and column, and the cell text to modified, then set ForeColorModify or
' ForeColorNormal from the result. Handlers shared by five numbered sheets tell them apart by
' sheet Name and add a per-sheet offset of 0, 20, 40, 60 or 80 to a base key number before casting
' it to the enum.
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports Belsara
Imports Belsara.BaseCollections
Imports Belsara.ElTabelle
Imports Belsara.FixedDataObjects
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports DocumentObjectsModule = Belsara.DocumentObjects.Module

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

#Region "申請者"

    ''' <summary>
    ''' 申請者情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub _applicant_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _applicant.ValueChanged
        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' The Handles clause ties this method to _applicant's ValueChanged, so the sender is
            ' expected to be a Sheet. A sender of any other type would make CType throw
            ' InvalidCastException.
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position
            ' The sheet indexer takes the column first and the row second, the same order as
            ' Position.Column and Position.Row here. Swapping them would read a different cell.
            Dim cell As GrapeCity.Win.ElTabelleSheet.Cell = sheet(e.Position.Column, e.Position.Row)

            ' Rows 0 to 8 each map to one document key. An edit on any other row matches no case
            ' and leaves the cell color as it was.
            Select Case position.Row
                Case 0  '申請者会社名フリガナ
                    ' The color is recomputed on every edit from modified's result for this key
                    ' and the current text. True gives ForeColorModify and False gives
                    ' ForeColorNormal, so the color set by the previous edit is replaced each
                    ' time.
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者会社名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 1  '申請者会社名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者会社名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 2  '申請者氏名フリガナ
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者氏名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 3  '申請者氏名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者氏名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 4  '申請者郵便番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者郵便番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 5  '申請者住所１
                    ' Row 5 holds two address parts in separate columns. Column 2 is checked
                    ' against the prefecture key and column 4 against the city key. Edits in any
                    ' other column of this row are not recolored.
                    If position.Column = 2 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者都道府県, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    ElseIf position.Column = 4 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者市区郡, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    End If
                Case 6  '申請者住所２
                    ' Rows 6 to 8 are single-field rows, so the column is not inspected. Any
                    ' column edited in these rows is checked against the same key.
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者区町村, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 7  '申請者住所３
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者番地, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 8  '申請者電話番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.申請者電話番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End Select
        End If
    End Sub

#End Region

#Region "代理者"

    ''' <summary>
    ''' 代理者情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub _agent_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _agent.ValueChanged
        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' The cast and cell lookup are the same as in the applicant handler. The row-to-key
            ' mapping below has the same shape, with the 代理者 keys in place of the 申請者 ones, so
            ' changing this sheet's row order means changing these cases.
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position
            Dim cell As GrapeCity.Win.ElTabelleSheet.Cell = sheet(e.Position.Column, e.Position.Row)

            ' Rows outside 0 to 8 fall through the Select without a recolor.
            Select Case position.Row
                Case 0  '代理者会社名フリガナ
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者会社名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 1  '代理者会社名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者会社名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 2  '代理者氏名フリガナ
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者氏名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 3  '代理者氏名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者氏名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 4  '代理者郵便番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者郵便番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 5  '代理者住所１
                    ' As on the applicant sheet, only columns 2 and 4 of row 5 are tracked, for
                    ' prefecture and city respectively.
                    If position.Column = 2 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者都道府県, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    ElseIf position.Column = 4 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者市区郡, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    End If
                Case 6  '代理者住所２
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者区町村, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 7  '代理者住所３
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者番地, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 8  '代理者電話番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.代理者電話番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End Select
        End If
    End Sub

#End Region

#Region "建築主"

    ''' <summary>
    ''' 建築主情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub _client_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _client.ValueChanged
        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' The sender is cast to a Sheet so that the edited cell can be read by column and row.
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position
            Dim cell As GrapeCity.Win.ElTabelleSheet.Cell = sheet(e.Position.Column, e.Position.Row)

            ' Rows 0 to 8 mirror the applicant layout, using the 建築主 keys.
            Select Case position.Row
                Case 0  '建築主会社名フリガナ
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主会社名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 1  '建築主会社名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主会社名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 2  '建築主氏名フリガナ
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主氏名フリガナ, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 3  '建築主氏名
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主氏名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 4  '建築主郵便番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主郵便番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 5  '建築主住所１
                    ' Column 2 of row 5 is the prefecture and column 4 the city. Other columns in
                    ' this row keep their color.
                    If position.Column = 2 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主都道府県, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    ElseIf position.Column = 4 Then
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主市区郡, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    End If
                Case 6  '建築主住所２
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主区町村, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 7  '建築主住所３
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主番地, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 8  '建築主電話番号
                    cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.建築主電話番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End Select
        End If
    End Sub

#End Region

#Region "設計者情報"

    ''' <summary>
    ''' 設計者情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub DesignersValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _designer.ValueChanged,
                                                                                                      _designersPart1.ValueChanged,
                                                                                                      _designersPart5.ValueChanged,
                                                                                                      _designersPart4.ValueChanged,
                                                                                                      _designersPart3.ValueChanged,
                                                                                                      _designersPart2.ValueChanged,
                                                                                                      _manager.ValueChanged,
                                                                                                      _managersPart5.ValueChanged,
                                                                                                      _managersPart4.ValueChanged,
                                                                                                      _managersPart3.ValueChanged,
                                                                                                      _managersPart2.ValueChanged,
                                                                                                      _managersPart1.ValueChanged

        'セルの位置
        Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
        ' This handler serves twelve sheets: _designer, the five _designersPart sheets, _manager
        ' and the five _managersPart sheets. The qualification-row handling below runs for
        ' whichever of them raised the event, in every ProjectFileMode. The recoloring further
        ' down runs only in 変更 mode.
        Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position

        ' comEdit is created only on the 二級建築士 path below. On the other paths it stays Nothing and
        ' is not used.
        Dim comEdit As ComboBoxEditor

        'コンボボックスアイテム
        Dim item As DataFixedKeyObjectItem(Of PrefectureTypes, PrefectureTypeKeys)
        ' cell is assigned later, and only inside the 変更 block.
        Dim cell As GrapeCity.Win.ElTabelleSheet.Cell


        ''設計者のセルのコンボボックス使用
        If (e.Position.Row = 0 And e.Position.Column = 2) Then

            '選択された資格の判定
            Dim designerPost As String = sheet(e.Position.Column, e.Position.Row).Text

            '一級建築士の場合
            If designerPost = ArchitectLicenseTypeKeys.一級建築士.ToString Then

                ' The license type text in row 0, column 2 is compared with the enum member's
                ' ToString name. The current cell is moved to (3, 0) before the editor is
                ' replaced, so the editor assignment on the next line targets that cell rather
                ' than the license cell just edited.
                sheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(3, 0)
                ' A plain TextEditor replaces any combo box left from an earlier 二級建築士 choice, so
                ' column 3 accepts free text again.
                sheet.CellEditor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor
                ' Column 3 gets a fixed issuer text and column 4 a registration label padded with
                ' full-width spaces. Both writes overwrite whatever the user had in those cells.
                sheet(3, 0).Text = "大臣"
                sheet(4, 0).Text = "登録　　　　第"


                '二級建築士の場合
            ElseIf designerPost = ArchitectLicenseTypeKeys.二級建築士.ToString Then

                'コンボボックスエディタ作成
                comEdit = New ComboBoxEditor()
                ' The editor is built fresh on each change to 二級建築士.
                comEdit.Items.Clear()

                ' The combo is filled from FixedDatas.PrefectureTypes in that collection's order.
                ' Each entry is added as the item object itself, not as a string.
                For Each item In FixedDatas.PrefectureTypes
                    comEdit.Items.Add(item)
                Next


                ' With Editable set to False, the combo takes only a listed prefecture, not typed
                ' text.
                comEdit.Editable = False

                'コンボボックスエディタセット
                sheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(3, 0)
                ' CellPosition is set first and CellEditor second, as on the 一級建築士 path, so the
                ' combo goes on column 3 of row 0.
                sheet.CellEditor = comEdit

                ' Unlike the other two paths, column 3's text is not reset here. A value from
                ' before stays until the user picks a prefecture.
                sheet(4, 0).Text = "知事登録　第"

            Else

                ' Any other license text, including an empty one, ends up here. Column 3 goes back
                ' to a TextEditor and is cleared, and column 4 gets the same label as on the 一級建築士
                ' path.
                sheet.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(3, 0)
                sheet.CellEditor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor
                sheet(3, 0).Text = ""
                sheet(4, 0).Text = "登録　　　　第"

            End If

        End If

        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' From here on, the named designer sheet and the numbered sheets are told apart by
            ' Name.
            position = e.Position
            cell = sheet(e.Position.Column, e.Position.Row)

            ''設計者
            If (sheet.Name = _designer.Name) Then
                ' _designer is matched by Name. Any other sheet routed here with the same name
                ' would be colored using the named 設計者 keys.
                Select Case position.Row
                    Case 0  '設計者
                        ' Row 0 splits by column: 2 is the license type, 3 the qualification input
                        ' and 5 the registration number, each with its own key.
                        Select Case position.Column
                            Case 2  ' 資格
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者資格, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3  ' 資格入力
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者資格入力, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 4  ' 登録
                            Case 5  ' 第
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者登録, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select
                    ' Rows 1, 2, 4, 6, 7 and 8 are single-value rows and are checked without
                    ' looking at the column.
                    Case 1  ' 設計者 氏名
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者氏名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 2  ' 設計者 事務所名
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者事務所名, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 3  ' 設計者 事務所資格
                        ' 資格
                        Select Case position.Column
                            ' Row 3 repeats row 0's column pattern for the office: 2 is the office
                            ' qualification, 3 the office name input and 5 the governor
                            ' registration.
                            Case 2  '資格
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者事務所資格, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3  '事務所
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者事務所名入力, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 4  ' 知事登録
                            Case 5  ' 第
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者知事登録, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select
                    Case 4  ' 設計者 郵便番号
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者郵便番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 5  ' 設計者 住所１
                        Select Case position.Column
                            ' Row 5 uses column 2 for the prefecture and column 4 for the city.
                            ' The remaining address lines follow in rows 6 and 7.
                            Case 2  ' 都道府県
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者都道府県, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3  ' 市区郡
                            Case 4  ' 市区郡
                                cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者市区郡, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select

                    Case 6  ' 設計者 住所２
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者区町村, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 7  ' 設計者 住所３
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者番地, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 8  ' 設計者 電話番号
                        cell.ForeColor = If(modified(DocumentApplicationSummaryKeys.設計者電話番号, cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                End Select
            Else

                '管理責任者５人分
                Dim addNoindex As Integer = 0
                ' Each numbered designer sheet gets an offset that is a multiple of 20. A sheet
                ' whose Name matches none of these cases, such as _manager or a _managersPart
                ' sheet, keeps the initial 0 and so uses the same keys as _designersPart1.
                Select Case sheet.Name
                    Case _designersPart1.Name
                        addNoindex = 0
                    Case _designersPart2.Name
                        addNoindex = 20
                    Case _designersPart3.Name
                        addNoindex = 40
                    Case _designersPart4.Name
                        addNoindex = 60
                    Case _designersPart5.Name
                        addNoindex = 80
                End Select
                ' The key is the cell's base number plus the offset, cast to
                ' DocumentApplicationSummaryKeys. For example, an edit of row 1 on _designersPart3
                ' gives 400 + 40 = 440. CType to an enum does not check that the number is a
                ' defined member. The bases run from 400 to 413, so each sheet's keys stay within
                ' its own block of 20.
                Select Case position.Row
                    Case 0
                        Select Case position.Column
                            Case 2 '資格情報
                                ' Row 0 uses bases 401, 402 and 403 for columns 2, 3 and 5, in the
                                ' same column pattern as row 0 of the named designer sheet.
                                cell.ForeColor = If(modified(CType(401 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3 '資格入力
                                cell.ForeColor = If(modified(CType(402 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 4 '登録
                            Case 5 '第
                                cell.ForeColor = If(modified(CType(403 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select
                    Case 1  '管理責任者氏名
                        ' The name on row 1 takes base 400, the lowest in the block, even though
                        ' it sits below row 0.
                        cell.ForeColor = If(modified(CType(400 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 2 '管理責任者　事務所名
                        cell.ForeColor = If(modified(CType(404 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)

                    Case 3  ' 管理責任者 事務所資格
                        ' 資格
                        Select Case position.Column
                            Case 2 '資格
                                ' Row 3 bases 405, 406 and 407 follow row 0's column pattern. For
                                ' example, column 5 on _designersPart5 gives 407 + 80 = 487.
                                cell.ForeColor = If(modified(CType(405 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3 '事務所
                                cell.ForeColor = If(modified(CType(406 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 4 '知事登録
                            Case 5 '第
                                cell.ForeColor = If(modified(CType(407 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select
                    Case 4 '管理責任者 郵便番号
                        cell.ForeColor = If(modified(CType(408 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 5 ' 管理責任者 住所１
                        Select Case position.Column
                            Case 2  ' 都道府県
                                ' Row 5 column 2 gives base 409 and column 4 gives base 410. On
                                ' _designersPart2, a column-4 edit gives 410 + 20 = 430.
                                cell.ForeColor = If(modified(CType(409 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                            Case 3  ' 市郡
                            Case 4  ' 区
                                cell.ForeColor = If(modified(CType(410 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                        End Select
                    Case 6 ' 管理責任者 住所２
                        cell.ForeColor = If(modified(CType(411 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 7 ' 管理責任者 住所３
                        cell.ForeColor = If(modified(CType(412 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    Case 8 '管理責任者電話番号
                        ' The highest base, 413, plus the largest offset, 80, gives 493, the top
                        ' key this branch can produce.
                        cell.ForeColor = If(modified(CType(413 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                End Select
            End If
        End If
    End Sub

#End Region

#Region "他の申請者情報"

    ''' <summary>
    ''' 申請者情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub otherApplicantsValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _applicantsPart1.ValueChanged,
                                                                                                                     _applicantsPart5.ValueChanged,
                                                                                                                     _applicantsPart4.ValueChanged,
                                                                                                                     _applicantsPart3.ValueChanged,
                                                                                                                     _applicantsPart2.ValueChanged
        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' addNoindex picks which 20-key block the sheet's fields use. It starts at 0, so a
            ' sender whose Name matches none of the five sheets uses _applicantsPart1's keys.
            Dim addNoindex As Integer
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position
            Dim cell As GrapeCity.Win.ElTabelleSheet.Cell = sheet(e.Position.Column, e.Position.Row)

            '申請者5人分
            addNoindex = 0
            ' Sheets are identified by their Name string, so the five sheets need distinct names.
            ' If two shared one, the first matching Case would win.
            Select Case sheet.Name
                Case _applicantsPart1.Name
                    addNoindex = 0
                Case _applicantsPart2.Name
                    addNoindex = 20
                Case _applicantsPart3.Name
                    addNoindex = 40
                Case _applicantsPart4.Name
                    addNoindex = 60
                Case _applicantsPart5.Name
                    addNoindex = 80
            End Select

            ' Bases 200 to 209 follow the same row layout as the main applicant sheet, one per
            ' row, with row 5 split into two keys.
            Select Case position.Row
                Case 0  '申請者会社名フリガナ
                    ' For row 0 on _applicantsPart1 the key is 200 + 0 = 200. On _applicantsPart4
                    ' it is 200 + 60 = 260.
                    cell.ForeColor = If(modified(CType(200 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 1  '申請者会社名
                    cell.ForeColor = If(modified(CType(201 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 2  '申請者氏名フリガナ
                    cell.ForeColor = If(modified(CType(202 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 3  '申請者氏名
                    cell.ForeColor = If(modified(CType(203 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 4  '申請者郵便番号
                    cell.ForeColor = If(modified(CType(204 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 5  '申請者住所１
                    ' Row 5 column 2 takes base 205 and column 4 takes base 206. For example, a
                    ' column-4 edit on _applicantsPart2 gives 206 + 20 = 226. Other columns of
                    ' this row keep their color.
                    If position.Column = 2 Then
                        cell.ForeColor = If(modified(CType(205 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    ElseIf position.Column = 4 Then
                        cell.ForeColor = If(modified(CType(206 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    End If
                Case 6  '申請者住所２
                    cell.ForeColor = If(modified(CType(207 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 7  '申請者住所３
                    cell.ForeColor = If(modified(CType(208 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 8  '申請者電話番号
                    ' Row 8 on _applicantsPart5 gives 209 + 80 = 289, the top applicant key. Since
                    ' the bases span fewer than 20 numbers, the five sheets' key blocks never
                    ' overlap.
                    cell.ForeColor = If(modified(CType(209 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End Select
        End If
    End Sub
#End Region

#Region "他の建築主情報"

    ''' <summary>
    ''' 建築主情報
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e">イベント データ</param>
    Private Sub otherClientsValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _clientsPart1.ValueChanged,
                                                                                                                   _clientsPart5.ValueChanged,
                                                                                                                   _clientsPart4.ValueChanged,
                                                                                                                   _clientsPart3.ValueChanged,
                                                                                                                   _clientsPart2.ValueChanged
        ''編集モードの場合
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            ' The offset scheme is the same as in the applicant handler, starting at 0 for
            ' unmatched names, but the bases start at 300.
            Dim addNoindex As Integer

            'セルの位置
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim position As GrapeCity.Win.ElTabelleSheet.Position = e.Position
            ' The edited cell is read before the offset is chosen. The offset only affects which
            ' key the cell's text is passed under.
            Dim cell As GrapeCity.Win.ElTabelleSheet.Cell = sheet(e.Position.Column, e.Position.Row)

            '建築主5人分
            addNoindex = 0
            ' The offsets run from 0 to 80 in steps of 20, for _clientsPart1 through
            ' _clientsPart5.
            Select Case sheet.Name
                Case _clientsPart1.Name
                    addNoindex = 0
                Case _clientsPart2.Name
                    addNoindex = 20
                Case _clientsPart3.Name
                    addNoindex = 40
                Case _clientsPart4.Name
                    addNoindex = 60
                Case _clientsPart5.Name
                    addNoindex = 80
            End Select
            ' Rows 0 to 8 map to bases 300 to 309, in the same order as the applicant bases 200 to
            ' 209.
            Select Case position.Row
                Case 0  '建築主会社名フリガナ
                    cell.ForeColor = If(modified(CType(300 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 1  '建築主会社名
                    cell.ForeColor = If(modified(CType(301 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 2  '建築主氏名フリガナ
                    cell.ForeColor = If(modified(CType(302 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 3  '建築主氏名
                    cell.ForeColor = If(modified(CType(303 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 4  '建築主郵便番号
                    cell.ForeColor = If(modified(CType(304 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 5  '建築主住所１
                    If position.Column = 2 Then
                        ' Column 2 of row 5 uses base 305 and column 4 uses base 306. On
                        ' _clientsPart3 these become 345 and 346.
                        cell.ForeColor = If(modified(CType(305 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    ElseIf position.Column = 4 Then
                        cell.ForeColor = If(modified(CType(306 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                    End If
                Case 6  '建築主住所２
                    cell.ForeColor = If(modified(CType(307 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 7  '建築主住所３
                    cell.ForeColor = If(modified(CType(308 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Case 8  '建築主電話番号
                    ' The phone row on _clientsPart5 gives 309 + 80 = 389, the largest client key.
                    ' Any row past 8 matches no case and keeps its current color.
                    cell.ForeColor = If(modified(CType(309 + addNoindex, DocumentApplicationSummaryKeys), cell.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End Select
        End If
    End Sub

#End Region

End Class
End Namespace
