' Shows, for each dwelling unit, which evaluation items are selected in a check-box grid, and
' writes the choices back to the rooms. The constructor first decides whether the two long-term
' columns apply. It then calls sheetInitialize, which tags each item column with its
' EvaluationItemTypeKeys value and hides columns, and LoadData, which fills one row per valid unit
' beneath a summary row 0. Row 0 summarises each column, and _dataSheet_CellNotify pushes edits
' made in row 0 down to every unit row; edits in a unit row clear row 0 when they break the
' all-selected state. The OK button checks the thermal columns, calls SaveData and asks the
' document to refresh its group selection, while Enter and Tab are redirected to step across
' editable cells.
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class UnitEvaluationItemSelectDialog
    Inherits Belsara.DialogObjects.DialogBase

#Region " フィールド "

    ''' <summary>
    ''' Column indexes of _dataSheet in display order: 住戸番号 is 0, タイプ名 is 1, the item columns run
    ''' from 火災2_1 (2) to 防犯10_1 (21), and the two long-term columns follow as 22 and 23.
    ''' </summary>
    Private Enum ColumnKey
        住戸番号
        タイプ名
        火災2_1
        火災2_2
        火災2_3排煙
        火災2_3平面
        火災2_4
        火災2_7
        維持4_1
        更新4_4
        温熱5_1
        温熱5_2
        空気6_1
        空気6_2
        光視7_1_2
        音8_1
        音8_2
        音8_3
        音8_4
        高齢9_1
        高齢9_2
        防犯10_1
        ''' <summary>
        ''' max repeats the value 21 of 防犯10_1, so it names the last item column and leaves 長期要否 at
        ''' 22; keyboard navigation uses it as the right edge when the long-term columns are not in
        ''' use.
        ''' </summary>
        max = 21
        長期要否
        長期不適
    End Enum

    ''' <summary>
    ''' Values of the 長期要否 combo column: 要 is 0 and 否 is 1. The sheet stores them as Double, so
    ''' comparisons go through CDbl or a Double cast.
    ''' </summary>
    Private Enum LongTermValues
        要
        否
    End Enum

    '計算対象の住宅取得
    Private _root As Root = Nothing

    ''' <summary>
    ''' Back colours for unit and summary cells: normal items, MustSelect items, and the highlighted
    ''' thermal columns used before the later application timing.
    ''' </summary>
    Private _normalCellColor As Color = Color.Transparent
    Private _essentialCellColor As Color = Color.LightCyan
    Private _selectCellColor As Color = Color.LemonChiffon

    ''' <summary>
    ''' Holds the sheet's Redraw setting while a bulk update runs with drawing switched off, so the
    ''' setting can be restored afterward.
    ''' </summary>
    Private _saveRedraw As Boolean = True
    ''' <summary>
    ''' True while code writes cell values; _dataSheet_CellNotify returns at once in that state, so
    ''' its own writes do not re-trigger row propagation.
    ''' </summary>
    Private _checking As Boolean = False '非チェック状態から、自動チェック中にする（クリックされたとかわ）

    ''' <summary>
    ''' Set once in the constructor; decides whether the 長期要否 and 長期不適 columns are shown, loaded,
    ''' saved and reached by Enter navigation.
    ''' </summary>
    Private _canLongTerm As Boolean = False
#End Region

#Region " コンストラクタ "

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' _root and _canLongTerm must be set before sheetInitialize and LoadData run, because both
    ''' read them to hide and fill the long-term columns.
    ''' </summary>
    Public Sub New(ByVal root As Root)
        MyBase.New(root)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        Me.StartPosition = FormStartPosition.CenterParent

        '保存されている位置にフォームを移動
        Me.Size = Me.Root.AppConfig.GetFormSize(Me)

        Me.Root.AppConfig.SetFormPosInScreen(Me)

        Me._dataSheet.DisabledBackColor = ZALLALORConstants.LockedCellColor

        EditManager.Dispose()
        '対象のRootを保存
        Me._root = root
        '長期使用構造か？
        If Not Me._root.ActiveDocument Is Nothing Then
            '早期なら
            If CInt(Me._root.ActiveDocument.Properties.TimingOfApplication) >= 2 Then
                '設問があり、かつ長期使用構造なら
                If (Me._root.ActiveDocument.ApplicationSummary.DataDictionary.ContainsKey(1620) AndAlso _
                    Me._root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) = True) Then
                    ' Long-term columns are enabled only when the application timing value is 2 or
                    ' more, the summary dictionary holds key 1620, and the long-term confirmation
                    ' flag reads True; otherwise they stay hidden.
                    Me._canLongTerm = True
                End If
            End If
        End If

        '図面の住戸分	データで初期化
        Me.sheetInitialize()

        'スプレッドに入力
        Me.LoadData()

        'すでに評価終わっていたら、確定ボタンを使用不可に
        Me._afterEvalLabel.Visible = Me._root.ActiveDocument.Properties.Evaluated
        ' An already evaluated document opens read-only: the OK button is disabled and hidden,
        ' leaving only cancel, and LoadData also locks the item cells.
        Me._okButton.Enabled = Not Me._root.ActiveDocument.Properties.Evaluated
        Me._okButton.Visible = Not Me._root.ActiveDocument.Properties.Evaluated
        Me._essentialColorLabel.BackColor = Me._essentialCellColor

        '一次エネ後期の時は断熱の選択なし
        If CInt(Me._root.ActiveDocument.Properties.TimingOfApplication) >= 4 Then
            ' From timing value 4 on, the thermal labels disappear, matching LoadData, which then
            ' stops highlighting the 温熱 columns.
            Me._thermalLabel.Visible = False
            Me._thermalInfoLabel.Visible = False
        Else
            Me._thermalLabel.Visible = True
            Me._thermalInfoLabel.Visible = True
        End If
        '最初に表にフォーカス
        Me.ActiveControl = Me._dataSheet

    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' Stores each item column's EvaluationItemTypeKeys value in its Tag; LoadData and SaveData
    ''' skip any column with no Tag. 火災2_3平面 gets no Tag and is hidden, so it is neither loaded nor
    ''' saved.
    ''' </summary>
    Private Sub sheetInitialize()
        With Me._dataSheet
            '列を作る(typeの中にあるはず）
            .Columns(ColumnKey.火災2_1).Tag = EvaluationItemTypeKeys.火災2_1
            .Columns(ColumnKey.火災2_2).Tag = EvaluationItemTypeKeys.火災2_2
            .Columns(ColumnKey.火災2_3排煙).Tag = EvaluationItemTypeKeys.火災2_3
            .Columns(ColumnKey.火災2_4).Tag = EvaluationItemTypeKeys.火災2_4
            .Columns(ColumnKey.火災2_7).Tag = EvaluationItemTypeKeys.火災2_7
            .Columns(ColumnKey.維持4_1).Tag = EvaluationItemTypeKeys.維持4_1
            ' Column names and keys need not match: the 更新4_4 column is bound to the key 維持4_4,
            ' and 光視7_1_2 is bound to 光視7_1.
            .Columns(ColumnKey.更新4_4).Tag = EvaluationItemTypeKeys.維持4_4
            .Columns(ColumnKey.温熱5_1).Tag = EvaluationItemTypeKeys.温熱5_1
            .Columns(ColumnKey.温熱5_2).Tag = EvaluationItemTypeKeys.温熱5_2
            .Columns(ColumnKey.空気6_1).Tag = EvaluationItemTypeKeys.空気6_1
            .Columns(ColumnKey.空気6_2).Tag = EvaluationItemTypeKeys.空気6_2
            .Columns(ColumnKey.光視7_1_2).Tag = EvaluationItemTypeKeys.光視7_1
            .Columns(ColumnKey.音8_1).Tag = EvaluationItemTypeKeys.音8_1
            .Columns(ColumnKey.音8_2).Tag = EvaluationItemTypeKeys.音8_2
            .Columns(ColumnKey.音8_3).Tag = EvaluationItemTypeKeys.音8_3
            .Columns(ColumnKey.音8_4).Tag = EvaluationItemTypeKeys.音8_4
            .Columns(ColumnKey.高齢9_1).Tag = EvaluationItemTypeKeys.高齢9_1
            .Columns(ColumnKey.高齢9_2).Tag = EvaluationItemTypeKeys.高齢9_2
            .Columns(ColumnKey.防犯10_1).Tag = EvaluationItemTypeKeys.防犯10_1
            .Columns(ColumnKey.長期要否).Tag = EvaluationItemTypeKeys.長期要否
            .Columns(ColumnKey.長期不適).Tag = EvaluationItemTypeKeys.長期不適

            '長期使用構造に対応しない場合は消す
            If Not Me._canLongTerm Then
                ' Hidden long-term columns keep their Tags, so code that reads those columns still
                ' tests _canLongTerm first.
                With Me._dataSheet
                    .Columns(ColumnKey.長期要否).Hidden = True
                    .Columns(ColumnKey.長期不適).Hidden = True
                End With
            End If

            '第二面の列を隠す
            .Columns(ColumnKey.火災2_3平面).Hidden = True

            ' The 2-3 header gets a two-line caption with word wrap switched on.
            .ColumnHeaders(ColumnKey.火災2_3排煙).WordWrap = GrapeCity.Win.ElTabelleSheet.WordWrapMode.[On]
            .ColumnHeaders(ColumnKey.火災2_3排煙).Caption = "2-3" + ControlChars.CrLf + "避難安全対策"

        End With

    End Sub
    ''' <summary>
    ''' Fills the grid from the active document. Row 0 is the summary row, and each valid unit from
    ''' ToValidUnitsEx takes one row from row 1 down, with its display text in column 0 and its
    ''' internal key in that cell's Tag. _checking stays raised for the whole fill so that
    ''' CellNotify ignores these writes.
    ''' </summary>
    Private Sub LoadData()
        Dim br As GrapeCity.Win.ElTabelleSheet.BorderLine 'Rangeをつかって必要なセルの枠を作成するため
        Dim i As Integer
        Dim c As ColumnKey
        Dim room As DiagramRoom
        Dim cIndex As ColumnKey

        Dim eType As EvaluationItemType
        Dim eKey As Belsara.FixedDataObjects.EvaluationItemTypeKeys

        With Me._dataSheet
            Me._checking = True
            Me._saveRedraw = .Redraw
            .Redraw = False

            '住宅がなければ1行
            If Not Me._root.ActiveDocument Is Nothing AndAlso _
                Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx.Count > 0 Then
                '列を作る
                i = 1
                For Each room In Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                    ' MaxRows grows by one row per unit, so after n units it is n + 1; for
                    ' example, three units give rows 0 to 3.
                    .MaxRows = i + 1
                    .Item(0, i).Text = room.Text '住戸番号（ユーザー指定値）
                    ' SaveData uses this Tag key, not the displayed text, to fetch the room again.
                    .Item(0, i).Tag = room.Key '住戸番号（内部キー）

                    .Item(ColumnKey.タイプ名, i).Text = room.PlanTypeName
                    .Item(0, i).Lock = True '使用不可
                    .Item(ColumnKey.タイプ名, i).Lock = True '使用不可

                    '選択項目分
                    For c = ColumnKey.火災2_1 To ColumnKey.防犯10_1
                        'ColumnKeyをもとにtagに入っているキーで示された性能項目にそった選択状況を代入する
                        If Not .Columns(c).Tag Is Nothing Then
                            eKey = DirectCast(.Columns(c).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
                            eType = Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(eKey)
                            ' MustSelect items are always shown checked and locked, whatever the
                            ' room's stored state; other items show the room's Selected flag and
                            ' stay editable.
                            If eType.MustSelect Then
                                '必須の項目は必ず選択
                                .Item(c, i).Value = True
                            Else
                                .Item(c, i).Value = room.EvaluationItemSelectedStates(eKey).Selected '選択状況
                            End If

                            ' At timing 4 or later, colours follow MustSelect only. Earlier, the
                            ' 温熱5_1 and 温熱5_2 cells take the highlight colour, because the OK
                            ' button requires one of them in every row.
                            If CInt(Me._root.ActiveDocument.Properties.TimingOfApplication) >= 4 Then
                                .Item(c, i).BackColor = If(eType.MustSelect, Me._essentialCellColor, Me._normalCellColor)
                            Else
                                '温熱は黄色にする
                                If eKey = EvaluationItemTypeKeys.温熱5_1 OrElse eKey = EvaluationItemTypeKeys.温熱5_2 Then
                                    .Item(c, i).BackColor = Me._selectCellColor
                                Else
                                    .Item(c, i).BackColor = If(eType.MustSelect, Me._essentialCellColor, Me._normalCellColor)
                                End If
                            End If

                            '選択可能、不能を設定
                            .Item(c, i).Lock = eType.MustSelect
                        End If
                    Next c
                    '長期使用構造対応
                    If Me._canLongTerm Then
                        ' A room marked for long-term use gets 要 and an editable 長期不適 box loaded
                        ' from its state. Otherwise it gets 否, with 長期不適 locked and greyed and its
                        ' stored value not loaded.
                        Dim LongTermKey As EvaluationItemTypeKeys = DirectCast(.Columns(ColumnKey.長期要否).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
                        Dim eTypeLongTerm As EvaluationItemType = Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(LongTermKey)

                        'チェック有なら
                        If room.EvaluationItemSelectedStates(LongTermKey).Selected Then
                            '長期使用用構造について要
                            .Item(ColumnKey.長期要否, i).Value = CDbl(LongTermValues.要)
                            '法の趣旨に合致せず
                            LongTermKey = DirectCast(.Columns(ColumnKey.長期不適).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
                            eTypeLongTerm = Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(LongTermKey)

                            .Item(ColumnKey.長期不適, i).Value = room.EvaluationItemSelectedStates(LongTermKey).Selected
                            .Item(ColumnKey.長期不適, i).Lock = False '使用可
                        Else
                            .Item(ColumnKey.長期要否, i).Value = CDbl(LongTermValues.否)
                            '法の趣旨に合致せず
                            .Item(ColumnKey.長期不適, i).Lock = True '使用不可 falseにしない
                            .Item(ColumnKey.長期不適, i).BackColor = SystemColors.Control
                        End If
                    End If
                    i += 1
                Next room 'i

                '枠
                br = New GrapeCity.Win.ElTabelleSheet.BorderLine
                br.Color = SystemColors.ControlDark
                br.LineStyle = GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin
                ' The range "*:*" applies the thin border to every cell of the sheet once all rows
                ' exist.
                .SetBorder(New GrapeCity.Win.ElTabelleSheet.Range("*:*"), br, GrapeCity.Win.ElTabelleSheet.Borders.All)

                '表の1行目は全てチェックがあれば全てチェック
                For cIndex = ColumnKey.火災2_1 To ColumnKey.防犯10_1
                    ' Row 0 of a non-MustSelect item column is checked only when every unit row is
                    ' checked. The first unit's value is taken and dropped to False at the first
                    ' row that differs.
                    If Not .Columns(cIndex).Tag Is Nothing Then
                        eKey = DirectCast(.Columns(cIndex).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
                        eType = Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(eKey)
                        If eType.MustSelect Then
                            .Item(cIndex, 0).Value = True '必須の項目は必ず選択
                        Else
                            '必須じゃないなら
                            '最初の住宅があるチェックがあればその値（すべてにあればもちろん1）なければfalse
                            Dim blnVal As Boolean = CType(.Item(cIndex, 1).Value, Boolean)
                            ' Tracing values True, True, False gives False, and True, True, True
                            ' stays True. With a single unit row the loop is empty, so that row's
                            ' value is copied.
                            For i = 2 To .MaxRows - 1
                                If CType(.Item(cIndex, i).Value, Boolean) <> blnVal Then
                                    blnVal = False
                                    Exit For
                                End If
                            Next i
                            .Item(cIndex, 0).Value = blnVal
                        End If

                        If CInt(Me._root.ActiveDocument.Properties.TimingOfApplication) >= 4 Then
                            .Item(cIndex, 0).BackColor = If(eType.MustSelect, Me._essentialCellColor, Me._normalCellColor)
                        Else
                            '温熱は黄色にする
                            If eKey = EvaluationItemTypeKeys.温熱5_1 OrElse eKey = EvaluationItemTypeKeys.温熱5_2 Then
                                .Item(cIndex, 0).BackColor = Me._selectCellColor
                            Else
                                .Item(cIndex, 0).BackColor = If(eType.MustSelect, Me._essentialCellColor, Me._normalCellColor)
                            End If
                        End If

                        ' Row 0 gets the same colour and lock rule as the unit rows, so a
                        ' MustSelect column cannot be toggled from the summary either.
                        .Item(cIndex, 0).Lock = eType.MustSelect
                    End If
                Next cIndex
                '長期使用構造等について感情機能があればの時
                If Me._canLongTerm Then
                    '最初の欄には平均値(要約時は0で,評価しないのある時には、1)
                    Dim avg As Double = 0.0#
                    ' avg starts at 要 (0) and becomes 否 (1) once any row is not 要, so it stays 要
                    ' only when every unit row is 要; rows 要, 否, 要 give 否. first starts True and
                    ' becomes False once any unlocked 長期不適 box is unchecked.
                    Dim first As Boolean = True
                    '2～最終行まで
                    For i = 1 To .MaxRows - 1
                        '要と不要の値を合わせて 要約系を
                        If CType(.Item(ColumnKey.長期要否, i).Value, Double) <> avg Then
                            avg = 1.0#
                        End If
                        '要が混ざっていれば不可も混ざっている
                        If Not .Item(ColumnKey.長期不適, i).Lock Then
                            If CType(.Item(ColumnKey.長期不適, i).Value, Boolean) <> first Then
                                first = False
                            End If
                        End If
                    Next
                    .Item(ColumnKey.長期要否, 0).Value = avg
                    ' The summary 長期不適 box is checked only when all rows are 要 and every one of
                    ' their boxes is checked.
                    .Item(ColumnKey.長期不適, 0).Value = first AndAlso avg = CDbl(LongTermValues.要)
                End If
            Else
                '住宅がない時
                .MaxRows = 1
            End If

            ' For an evaluated document, a block starting at the first item column is locked
            ' across all rows, including the summary row.
            If Me._root.ActiveDocument.Properties.Evaluated Then
                .CellRange = New GrapeCity.Win.ElTabelleSheet.Range(2, 0, 18, .MaxRows - 1)
                .CellLock = True
            End If

            ' Redraw is restored and _checking cleared only after every value is written; when
            ' there are no units, only the summary row remains.
            .Redraw = Me._saveRedraw
            Me._checking = False
        End With
    End Sub
    ''' <summary>
    ''' Copies the unit rows back into each room's EvaluationItemSelectedStates. Row 0 is skipped
    ''' because it only summarises.
    ''' </summary>
    Private Sub SaveData()
        Dim s As String
        Dim i As Integer
        Dim c As ColumnKey
        Dim room As DiagramRoom

        '1スタートするのは小計欄のため
        With Me._dataSheet
            For i = 1 To .MaxRows - 1
                s = .Item(0, i).Text
                ' A row is written only when the displayed unit text is still found in Rooms and
                ' the row carries its key Tag; the room is then fetched by that key.
                If Me._root.ActiveDocument.DiagramRoot.Rooms.Contains(s) AndAlso Not .Item(0, i).Tag Is Nothing Then
                    room = _root.ActiveDocument.DiagramRoot.Rooms(DirectCast(.Item(0, i).Tag, Integer))
                    '各セルから選択状況を取得
                    For c = ColumnKey.火災2_1 To ColumnKey.防犯10_1
                        If Not .Columns(c).Tag Is Nothing Then
                            ' MustSelect cells are saved as shown, and LoadData forced those cells
                            ' to True.
                            room.EvaluationItemSelectedStates(DirectCast(.Columns(c).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)).Selected = _
                                CType(.Item(c, i).Value, Boolean)
                        End If
                    Next c
                    '長期使用構造について評価しない場合は
                    If Me._canLongTerm Then
                        ' 長期要否 is saved as selected when the combo holds 要 (0). 長期不適 keeps its
                        ' check only in that case and is cleared for 否, matching the locked cell.
                        Dim eIsNot As Boolean = (CType(.Item(ColumnKey.長期要否, i).Value, Double) = LongTermValues.要)
                        room.EvaluationItemSelectedStates(DirectCast(.Columns(ColumnKey.長期要否).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)).Selected = eIsNot
                        If eIsNot Then
                            room.EvaluationItemSelectedStates(DirectCast(.Columns(ColumnKey.長期不適).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)).Selected = CType(.Item(ColumnKey.長期不適, i).Value, Boolean)
                        Else
                            room.EvaluationItemSelectedStates(DirectCast(.Columns(ColumnKey.長期不適).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)).Selected = False
                        End If
                    End If
                End If
            Next i
        End With
    End Sub

#Region "イベントハンドラ"

    ''' <summary>
    ''' Rejects the dialog while any unit row has neither 温熱5_1 nor 温熱5_2 checked, and moves focus
    ''' to the first such row. Only after that check passes does it save, refresh and close with OK.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click

        '必須項目が選択されているかチェック
        Dim found As Boolean = False
        Dim foundRow As Integer = 0

        With Me._dataSheet
            '2009/01 断熱はどんな場合でも確認が必要
            For i As Integer = 1 To .MaxRows - 1
                ' Only unit rows are tested, not row 0. With no units the loop is empty and the
                ' check passes.
                If Not CType(.Item(ColumnKey.温熱5_1, i).Value, Boolean) AndAlso Not CType(.Item(ColumnKey.温熱5_2, i).Value, Boolean) Then
                    foundRow = i
                    found = True
                    Exit For
                End If
            Next
        End With

        If found Then
            Dim caption As String = "必須項目未選択エラー"
            Dim message As String = "[5-1 断熱等性能等級] または [5-2 一次エネルギー消費量等級]の" + ControlChars.NewLine + _
                                    "いずれかを必ず選択してください。"
            System.Windows.Forms.MessageBox.Show(message, caption, _
                                                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            With Me._dataSheet
                .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(ColumnKey.温熱5_1, foundRow)
                .Focus()
            End With
            Exit Sub
        End If


        ' SaveData must run before RefreshGroupDocumentSelection so that the refresh sees the
        ' rooms' new selections.
        Me.SaveData()

        '全住宅に対し選択されている住宅を（EvaluationItemTypeKeysにそった）選択状態にする
        '住宅台帳を選択されている住戸と同期する（style=1~7までの代入）
        Me._root.ActiveDocument.RefreshGroupDocumentSelection()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the summary row and the unit rows in step after the user edits a check box or combo.
    ''' Writes made here run with _checking set, so they do not start further passes.
    ''' </summary>
    Private Sub _dataSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _dataSheet.CellNotify
        If Me._checking Then Exit Sub

        '単独は確実にチェックされている
        '最上行にしゅうごうすべき項目あり

        System.Console.WriteLine((e.Name).ToString)
        If e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.CheckStateChange OrElse _
            e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.ComboChange Then

            With Me._dataSheet
                Me._saveRedraw = .Redraw
                .Redraw = False '表示を更新しない
                ' The active position is moved one column left and then back, so that ActiveCell
                ' refers to the notified cell when its value is read below.
                .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(e.Position.Column - 1, e.Position.Row)
                .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(e.Position.Column, e.Position.Row)
                Me._checking = True 'チェック中

                If e.Position.Row = 0 Then
                    If e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.CheckStateChange Then
                        '最上行がクリックされたら全てにあわせる
                        Dim v As Boolean = .ActiveCell.Value
                        ' A checked or cleared summary box is copied to every unit row. Locked
                        ' 長期不適 cells are skipped, so rooms marked 否 keep their box cleared.
                        For i As Integer = 1 To .MaxRows - 1
                            If e.Position.Column = ColumnKey.長期不適 AndAlso .Item(e.Position.Column, i).Lock Then
                                Continue For
                            End If
                            .Item(e.Position.Column, i).Value = v
                        Next i
                    ElseIf e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.ComboChange Then
                        Dim v As LongTermValues = .ActiveCell.Value
                        If v = LongTermValues.否 Then
                            '否なら法の趣旨に合致せずは無効に
                            Me._dataSheet.Item(ColumnKey.長期不適, 0).Value = False
                        End If

                        ' A combo change in row 0 copies 要 or 否 to every unit row. For 長期要否, each
                        ' row's 長期不適 is then locked, greyed and cleared for 否, or unlocked with
                        ' its default colour for 要.
                        For i As Integer = 1 To .MaxRows - 1
                            .Item(e.Position.Column, i).Value = v
                            If e.Position.Column = ColumnKey.長期要否 Then
                                '法の趣旨に合致せずは長期使用構造について要の時のみ有効にさせる
                                Me._dataSheet.Item(ColumnKey.長期不適, i).Lock = (v = LongTermValues.否)
                                Me._dataSheet.Item(ColumnKey.長期不適, i).BackColor = _
                                    If((v = LongTermValues.否), SystemColors.Control, Color.Empty)
                                If v = LongTermValues.否 Then
                                    Me._dataSheet.Item(ColumnKey.長期不適, i).Value = False
                                End If
                            End If
                        Next i
                    End If

                Else
                    If e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.CheckStateChange Then
                        Dim v As Boolean = .ActiveCell.Value
                        ' Clearing a unit box also clears the summary box, because not every row
                        ' is checked any more. Checking a unit box does not set the summary back,
                        ' even when all rows are then checked.
                        If Not v Then
                            '最上行がtrueであれば、最上行を同様にする
                            With Me._dataSheet
                                If CType(.Item(e.Position.Column, 0).Value, Boolean) Then _
                                    .Item(e.Position.Column, 0).Value = False '全てがあれば１つのないはず
                            End With
                        End If
                    ElseIf e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.ComboChange Then
                        If e.Position.Column = ColumnKey.長期要否 Then
                            Dim v As LongTermValues = .ActiveCell.Value
                            Me._dataSheet.Item(ColumnKey.長期不適, e.Position.Row).Lock = (v = LongTermValues.否)
                            Me._dataSheet.Item(ColumnKey.長期不適, e.Position.Row).BackColor = _
                                If((v = LongTermValues.否), SystemColors.Control, Color.Empty)
                            ' Setting one unit to 否 locks and clears its 長期不適. If the summary
                            ' shows 要, it also turns the summary to 否 and clears the summary 長期不適,
                            ' because not every row is 要 any more.
                            If v = LongTermValues.否 Then
                                Me._dataSheet.Item(ColumnKey.長期不適, e.Position.Row).Value = False
                                If CType(.Item(e.Position.Column, 0).Value, Double) = LongTermValues.要 Then
                                    Me._dataSheet.Item(ColumnKey.長期要否, 0).Value = CDbl(LongTermValues.否)
                                    Me._dataSheet.Item(ColumnKey.長期不適, 0).Value = False
                                End If
                            End If
                        End If
                    End If
                End If

                Me._checking = False 'チェック解除
                .Redraw = Me._saveRedraw '表示を更新する
            End With
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Redirects Enter so the cursor walks across editable cells: plain Enter moves right,
    ''' Shift+Enter moves left, and the row ends wrap to the next or previous row, with row 0 and
    ''' the last row wrapping to each other.
    ''' </summary>
    Private Sub _dataheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dataSheet.KeyDown
        With Me._dataSheet
            Select Case (e.KeyCode)
                Case Windows.Forms.Keys.Enter
                    Dim type As Integer
                    Dim row As Integer
                    type = 0
                    row = 0
                    If e.Shift Then
                        ' From 火災2_1, Shift+Enter goes to the last column of the row above:
                        ' 防犯10_1, or 長期不適 when the long-term columns are in use, or 長期要否 when that
                        ' row's 長期不適 is locked.
                        If .ActivePosition.Column = ColumnKey.火災2_1 Then '一番左
                            type = ColumnKey.max
                            If Me._canLongTerm Then
                                type = ColumnKey.長期不適
                            End If
                            '上へ
                            If .ActivePosition.Row = 0 Then
                                row = Me._dataSheet.MaxRows - 1
                            Else
                                row = Me._dataSheet.ActivePosition.Row - 1
                            End If
                            If Me._canLongTerm AndAlso type = ColumnKey.長期不適 AndAlso _
                                .Item(ColumnKey.長期不適, row).Lock Then
                                type = ColumnKey.長期要否
                            End If
                        Else
                            ' A hidden or locked neighbour is stepped over by one extra column
                            ' only. For example, from 火災2_4 (6) the hidden 火災2_3平面 (5) is skipped
                            ' and the cursor lands on 火災2_3排煙 (4).
                            If .Columns(.ActivePosition.Column - 1).Hidden OrElse _
                                .Item(.ActivePosition.Column - 1, .ActivePosition.Row).Lock Then
                                type = .ActivePosition.Column - 2
                            Else
                                type = .ActivePosition.Column - 1
                            End If
                            row = .ActivePosition.Row
                        End If
                    Else
                        ' The right edge is 防犯10_1 without long-term columns; with them it is
                        ' 長期不適, or 長期要否 when the row's 長期不適 is locked. From the right edge the
                        ' cursor goes to 火災2_1 of the next row.
                        If (Me._canLongTerm = False AndAlso .ActivePosition.Column = ColumnKey.max) OrElse _
                            (Me._canLongTerm AndAlso .ActivePosition.Column = ColumnKey.長期要否 AndAlso _
                             .Item(ColumnKey.長期不適, .ActivePosition.Row).Lock) OrElse _
                            (Me._canLongTerm AndAlso .ActivePosition.Column = ColumnKey.長期不適) Then
                            '一番右
                            type = ColumnKey.火災2_1
                            '下の行へ
                            If .ActivePosition.Row = (.MaxRows - 1) Then
                                row = 0
                            Else
                                row = .ActivePosition.Row + 1
                            End If
                        Else
                            ' Moving right also skips one hidden or locked neighbour, so from
                            ' 火災2_3排煙 (4) the hidden column 5 is passed and the cursor reaches
                            ' 火災2_4 (6).
                            If .Columns(.ActivePosition.Column + 1).Hidden OrElse _
                                .Item(.ActivePosition.Column + 1, .ActivePosition.Row).Lock Then
                                type = .ActivePosition.Column + 2
                            Else
                                type = .ActivePosition.Column + 1
                            End If
                            row = .ActivePosition.Row
                        End If
                    End If
                    .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(type, row)
                Case Windows.Forms.Keys.Tab
                    '一番右下ならchkOK
                    If Me._dataSheet.ActivePosition.Column = ColumnKey.防犯10_1 Then
                        If Me._dataSheet.ActivePosition.Row = (Me._dataSheet.MaxRows - 1) Then
                            Me._okButton.Focus()
                        End If
                    End If
            End Select
        End With
    End Sub
End Class
End Namespace
