' This dialog shows the stored liquefaction text entries whose DataKey equals the caller's text
' box Tag. It lets the user pick one into that box, edit the list, or delete an entry.
' LoadCommonData copies matching entries from `_root.CommonData.AboutLiquefaction` into
' `_tempDataList`, and tempDataView redraws the sheet from that list through initSheet. UpdateData
' reads the grid back into the list, and WriteEkijoukaDocument or ExecDelete write to common data
' and call Save. Three radio buttons set `_mode`, which decides row count, locking, highlighting
' and what the exec button does. `_edited` tracks unsaved grid changes for the button states and
' prompts, and `_sheetEventCancel` mutes ValueChanging while the grid is refilled.
Imports GrapeCity.Win.ElTabelleSheet
Imports ZALLALOR

Namespace Belsara.DialogObjects
Public Class LiquefactionTextInputDialog
    Inherits DialogBase

    ''' <summary>
    ''' Exec button captions; RadioButton_CheckedChanged swaps them when the mode changes.
    ''' </summary>
    Private Const ButtonSelectText As String = "選択"
    Private Const ButtonCommitText As String = "確定"
    Private Const ButtonDeleteText As String = "削除"

    Private Const RowHeightSingle As Integer = 25
    Private Const RowHeightDouble As Integer = 35
    Private Const RowHeightTriple As Integer = 45

    ''' <summary>
    ''' Sheet column order. GroupKey and DataKey hold the keys a row belongs to, No holds the
    ''' entry's DataIndex and Value holds its text. Several places address the Value column as
    ''' ColKeys.No + 1, so Value must stay directly after No.
    ''' </summary>
    Enum ColKeys
        GroupKey = 0
        DataKey
        No
        Value
    End Enum

    Private _root As Root = Nothing

    Private _mode As Mode = Mode.none
    ''' <summary>
    ''' Caller's text box. Its Tag gives _targetKey, its MaxLength, Multiline and Height shape the
    ''' editor and rows, and in 参照 mode its Text receives the chosen entry.
    ''' </summary>
    Private _targetTBox As TextBox
    Private _targetKey As Integer = 0
    ''' <summary>
    ''' Reset to 0 by LoadCommonData and then taken from the last matching entry, so with no stored
    ''' entries the padded rows carry group 0.
    ''' </summary>
    Private _groupKey As Integer = 0
    ''' <summary>
    ''' Working copy of the entries for _targetKey, refilled by LoadCommonData or UpdateData and
    ''' drawn by tempDataView; grid edits reach common data only through WriteEkijoukaDocument.
    ''' </summary>
    Private _tempDataList As New List(Of Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass)
    Private _maxStrlength As Integer = 0
    ''' <summary>
    ''' Row count used in 追加更新 mode: saved entries first, then blank numbered rows up to this count.
    ''' </summary>
    Private _maxRowCount As Integer = 20
    ''' <summary>
    ''' Set by _sheet_ValueChanging when Value text really changes; cleared after a save, a discard,
    ''' a confirmed close, or a switch into 追加更新.
    ''' </summary>
    Private _edited As Boolean = False
    Private _saveReDraw As Boolean = False
    ''' <summary>
    ''' True while tempDataView rewrites the grid, so _sheet_ValueChanging ignores those writes and
    ''' they do not count as edits.
    ''' </summary>
    Private _sheetEventCancel As Boolean = False
    Private _TitleText As String

    ''' <summary>
    ''' initView runs inside the constructor before a caller can set this, so the Load handler
    ''' copies it into _titleLabel again; set it before the form loads.
    ''' </summary>
    Public Property TitleText() As String
        Get
            Return _TitleText
        End Get
        Set(ByVal value As String)
            _TitleText = value
        End Set
    End Property


    ''' <summary>
    ''' CInt(txtBox.Tag) must succeed, since that value becomes the DataKey that selects the entries
    ''' shown and the key given to new rows.
    ''' </summary>
    Public Sub New(ByVal root As Root, _
                   ByRef txtBox As TextBox)
        MyBase.New(root)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化しなくていい
        EditManager.NonInitializeSheets.Add(_sheet)

        Me._root = root

        Me._targetTBox = txtBox
        Me._targetKey = CInt(txtBox.Tag)

        ' One handler serves all three buttons and acts only for the button that became checked.
        AddHandler _readRadioButton.CheckedChanged, AddressOf RadioButton_CheckedChanged
        AddHandler _updateRadioButton.CheckedChanged, AddressOf RadioButton_CheckedChanged
        AddHandler _deleteRadioButton.CheckedChanged, AddressOf RadioButton_CheckedChanged

        '改行コード追加
        _sheet.ShortCuts.Add(Keys.Enter, _
                             New KeyAction() {CType(7, KeyAction)})
        _sheet.ShortCuts.Add(Keys.F2, _
                             New KeyAction() {CType(14, KeyAction)})

        ' Because the handlers are already attached, checking _readRadioButton inside initView
        ' also runs RadioButton_CheckedChanged if that button was unchecked, loading the data a
        ' second time.
        Me.initView()
        '---------------------------------------------------------------------
        'デフォルトのコントロールをシート固定
        Me.ActiveControl = _sheet
        '---------------------------------------------------------------------
        Return
    End Sub

    ''' <summary>
    ''' Rebuilds the grid layout for rowCount rows, or one empty row when rowCount is 0, then
    ''' applies the mode's lock state, borders and number editors. _mode must already be set, since
    ''' locking follows it.
    ''' </summary>
    Private Sub initSheet(ByVal rowCount As Integer)
        With Me._sheet
            Dim c As Integer
            ' Clear runs before MaxRows is cut to 1, so it wipes every row of the previous layout.
            .Clear(New Range(ColKeys.GroupKey, 0, ColKeys.Value, _sheet.MaxRows - 1), CType(1, DataTransferMode))
            .MaxRows = 1

            If rowCount > 0 Then
                .MaxRows = rowCount

                ' One TextEditor instance is shared by every Value cell. Its MaxLength counts
                ' characters, while _sheet_ValueChanging trims by ZALLALORConstants.LenB.
                Dim txtEditor As New Editors.TextEditor()
                txtEditor.MultiLine = Me._targetTBox.Multiline
                txtEditor.WordWrap = True
                txtEditor.MaxLength = Me._targetTBox.MaxLength


                For c = 0 To rowCount - 1
                    _sheet(ColKeys.No, c).AlignVertical = CType(2, AlignVertical)
                    _sheet(ColKeys.No, c).AlignHorizontal = CType(2, AlignHorizontal)

                    _sheet(ColKeys.No, c).BackColor = System.Drawing.SystemColors.Control
                    ' The No column can't be activated, so the user moves only through Value
                    ' cells.
                    _sheet(ColKeys.No, c).CanActivate = False


                    _sheet(ColKeys.No + 1, c).Editor = txtEditor
                    _sheet(ColKeys.No + 1, c).AlignVertical = CType(2, AlignVertical)
                    _sheet(ColKeys.No + 1, c).AlignHorizontal = CType(0, AlignHorizontal)


                    ' Row height follows the caller's box height exactly. 19 gives 25, 31 gives
                    ' 35, 57 gives 45, and any other height gives 35.
                    Select Case Me._targetTBox.Height
                        Case 19
                            _sheet.Rows(c).Height = RowHeightSingle
                        Case 31
                            _sheet.Rows(c).Height = RowHeightDouble
                        Case 57
                            _sheet.Rows(c).Height = RowHeightTriple
                        Case Else
                            _sheet.Rows(c).Height = RowHeightDouble
                    End Select
                Next c
            Else
                '空テンプレートを作成する
                _sheet.Rows(0).Height = LiquefactionTextInputDialog.RowHeightSingle

            End If

            'コマンドボタンの初期化は最後に
            Select Case Me._mode
                ' 参照 and 削除 lock the Value column so rows can only be chosen; 追加更新 unlocks it for
                ' typing.
                Case Mode.参照, Mode.削除
                    _sheet.ViewMode = CType(1, ViewMode)
                    _sheet.Columns(ColKeys.Value).Lock = True
                Case Mode.追加更新
                    .ViewMode = CType(0, ViewMode)
                    .Columns(ColKeys.Value).Lock = False
            End Select

            .SetBorder(New Range(ColKeys.No, 0, ColKeys.Value, _sheet.MaxRows - 1), _
                       New BorderLine(Color.DarkGray, CType(7, BorderLineStyle)), _
                       CType(63, Borders))

            ' One NumberEditor is shared by the three key columns.
            Dim numberEditor As New Editors.NumberEditor()
            .Columns(ColKeys.GroupKey).Editor = numberEditor
            .Columns(ColKeys.DataKey).Editor = numberEditor
            .Columns(ColKeys.No).Editor = numberEditor
        End With
    End Sub


    ''' <summary>
    ''' Starts in 参照 mode with the exec button reading 選択 and cancel hidden, then loads entries and
    ''' activates the first row.
    ''' </summary>
    Private Sub initView()
        '読み込み
        _readRadioButton.Checked = True
        _mode = Mode.参照
        _titleLabel.Text = TitleText
        _btnExec.Text = ButtonSelectText
        _btnCancel.Visible = False

        LoadCommonData()
        Me.SetDefaultCurrentcell()
        Return
    End Sub

    ''' <summary>
    ''' Fresh DataStructClass objects are built rather than holding the stored items, so editing the
    ''' list never changes common data directly. Entries with empty Value are skipped.
    ''' </summary>
    Private Sub LoadCommonData()

        Me._groupKey = 0
        Me._tempDataList.Clear()
        Dim data1 As Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass
        For Each cmn As Belsara.CommonDataObjects.AboutLiquefaction In Me._root.CommonData.AboutLiquefaction
            ' If matching entries span several group keys, _groupKey ends up as the last one's,
            ' and every row later gets that single group.
            If cmn.Data.DataKey = Me._targetKey AndAlso cmn.Data.Value <> "" Then
                Me._groupKey = cmn.Data.GroupKey
                data1 = New Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass
                data1.GroupKey = Me._groupKey
                data1.DataKey = cmn.Data.DataKey
                data1.DataIndex = cmn.Data.DataIndex
                data1.Value = cmn.Data.Value
                Me._tempDataList.Add(data1)
            End If
        Next
        Me.tempDataView()
    End Sub

    ''' <summary>
    ''' keepRow is the row to re-activate after redraw in 追加更新 and 削除 modes; -1 or a row past the
    ''' end falls back to the first row.
    ''' </summary>
    Private Sub tempDataView(Optional ByVal keepRow As Integer = -1)
        ' Entries are ordered by DataIndex. SortedList.Add throws on a duplicate key, so each
        ' entry for this DataKey needs a distinct DataIndex.
        Dim sort As New SortedList(Of Integer, String)
        Me._sheetEventCancel = True
        Me._saveReDraw = Me._sheet.Redraw
        Me._sheet.Redraw = False
        ' In 追加更新 the grid always gets _maxRowCount rows; in the other modes it gets exactly one
        ' row per entry.
        Me.initSheet(If(Me._mode = Mode.追加更新, _
                        Me._maxRowCount, _
                        Me._tempDataList.Count))

        For Each d As Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass In Me._tempDataList
            sort.Add(d.DataIndex, d.Value)
        Next
        Dim cnt As Integer = 0
        For Each d As KeyValuePair(Of Integer, String) In sort
            ' Every row takes the dialog's _groupKey and _targetKey, not the entry's own stored
            ' keys.
            Me._sheet(ColKeys.GroupKey, cnt).Value = Me._groupKey
            Me._sheet(ColKeys.DataKey, cnt).Value = Me._targetKey
            Me._sheet(ColKeys.No, cnt).Value = d.Key
            Me._sheet(ColKeys.Value, cnt).Text = d.Value
            cnt = cnt + 1
        Next
        If Me._mode = Mode.追加更新 Then
            ' Pads the grid with empty rows up to _maxRowCount, numbered on from the highest saved
            ' No. With saved Nos 1, 2 and 5, rows 3 to 19 get No 6 to 22.
            Dim nextNo As Integer = If(sort.Count > 0, sort.Keys(sort.Count - 1), 0) + 1
            For ix As Integer = sort.Count To Me._maxRowCount - 1
                Me._sheet(ColKeys.GroupKey, cnt).Value = Me._groupKey
                Me._sheet(ColKeys.DataKey, cnt).Value = Me._targetKey
                Me._sheet(ColKeys.No, cnt).Value = nextNo
                nextNo = nextNo + 1
                cnt = cnt + 1
            Next
        End If
        Me._sheet.Redraw = Me._saveReDraw

        ' 参照 always returns to the first row; the other modes keep the requested row when it still
        ' exists.
        If Me._mode = Mode.参照 Then
            Me.SetDefaultCurrentcell()
        Else
            If keepRow > -1 AndAlso keepRow <= Me._sheet.MaxRows - 1 Then
                Me._sheet.ActivePosition = New Position(ColKeys.Value, keepRow)
                ' Calls the highlight handler directly so the re-activated row gets its colors.
                Me._sheet_CellEnter(Me._sheet, Nothing)
            Else
                Me.SetDefaultCurrentcell()
            End If
        End If

        ' Cleared only after all writes above, so none of them count as user edits.
        Me._sheetEventCancel = False
    End Sub

    ''' <summary>
    ''' Every row with non-empty Value text becomes an entry whose DataIndex is the row's No, and
    ''' blank rows are dropped. The redraw then re-pads 追加更新 with numbered blank rows after the
    ''' highest No.
    ''' </summary>
    Private Sub UpdateData()
        Me._tempDataList.Clear()
        For no As Integer = 0 To Me._sheet.MaxRows - 1

            If Me._sheet(ColKeys.Value, no).Text <> "" Then

                Dim data1 As New Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass
                data1.GroupKey = CInt(Me._sheet(ColKeys.GroupKey, no).Value)
                data1.DataKey = CInt(Me._sheet(ColKeys.DataKey, no).Value)
                data1.DataIndex = CInt(Me._sheet(ColKeys.No, no).Value)
                data1.Value = Me._sheet(ColKeys.Value, no).Text
                Me._tempDataList.Add(data1)
            End If
        Next
        Me.tempDataView()
    End Sub

    ''' <summary>
    ''' After confirmation, walks the non-empty rows in grid order and looks up each stored item by
    ''' group, key and No. It removes the active row's item and renumbers the others from 1. With
    ''' rows No 1, 3 and 4 and row No 3 active, No 1 stays 1 and No 4 becomes 2. It then saves,
    ''' reloads and refreshes the exec button.
    ''' </summary>
    Private Sub ExecDelete()
        If MessageBox.Show("選択行を削除してよろしいですか？", _
             "液状化項目の削除確認", _
             MessageBoxButtons.OKCancel, _
             MessageBoxIcon.Information) = DialogResult.OK Then

            With Me._sheet
                Dim delKey As Belsara.CommonDataObjects.AboutLiquefaction.LqDataKey
                Dim groupkey As Belsara.CommonDataObjects.AboutLiquefaction.LqGroupKey
                Dim dataIndex As Integer = 0
                Dim newIndex As Integer = 1
                Dim row As Integer
                Dim data As Belsara.CommonDataObjects.AboutLiquefaction

                row = Me._sheet.ActivePosition.Row

                groupkey = CType(Me._groupKey, Belsara.CommonDataObjects.AboutLiquefaction.LqGroupKey)
                ' The DataKey comes from the active row, but tempDataView writes _targetKey into
                ' every row, so it matches all rows.
                delKey = CType(CInt(.Item(ColKeys.DataKey, row).Value), Belsara.CommonDataObjects.AboutLiquefaction.LqDataKey)

                For no As Integer = 0 To .MaxRows - 1
                    If .Item(ColKeys.Value, no).Text <> "" Then
                        dataIndex = CInt(.Item(ColKeys.No, no).Value)
                        data = Me._root.CommonData.AboutLiquefaction.GetItem(groupkey, delKey, dataIndex)
                        ' Rows with no stored item are skipped and do not take a new index.
                        If Not data Is Nothing Then
                            If no = row Then
                                Me._root.CommonData.AboutLiquefaction.Remove(data)
                            Else
                                data.Data.DataIndex = newIndex
                                newIndex = newIndex + 1
                            End If
                        End If
                    End If
                Next
            End With

            Me._root.CommonData.Save()
            Me.LoadCommonData()
            Me.SetExecBtnenabled()
        End If

    End Sub

    ''' <summary>
    ''' Each list entry is looked up by group, key and DataIndex: a missing one is added, one with
    ''' different text is overwritten, and an equal one is left alone. Stored items with no matching
    ''' entry are not removed here. Everything ends with one Save.
    ''' </summary>
    Private Sub WriteEkijoukaDocument()
        For Each data As Belsara.CommonDataObjects.AboutLiquefaction.DataStructClass In Me._tempDataList
            Dim group As Belsara.CommonDataObjects.AboutLiquefaction.LqGroupKey = CType(data.GroupKey, Belsara.CommonDataObjects.AboutLiquefaction.LqGroupKey)
            Dim qkey As Belsara.CommonDataObjects.AboutLiquefaction.LqDataKey = CType(data.DataKey, Belsara.CommonDataObjects.AboutLiquefaction.LqDataKey)
            Dim item As Belsara.CommonDataObjects.AboutLiquefaction = _
                                                    _root.CommonData.AboutLiquefaction.GetItem(group, qkey, data.DataIndex)
            If item Is Nothing Then
                _root.CommonData.AboutLiquefaction.addItem( _
                                                data.Value, _
                                                group, _
                                                qkey, _
                                                data.DataIndex)
            ElseIf item.Data.Value <> data.Value Then
                item.Data.Value = data.Value
            End If
        Next
        Root.CommonData.Save()
    End Sub

    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnExec.Click

        '----------------------------------------------------------
        Select Case Me._mode
            Case Mode.参照
                ' Copies the active row's text into the caller's field and closes. An empty row
                ' does nothing.
                If Me._sheet(ColKeys.Value, Me._sheet.ActivePosition.Row).Text.Length > 0 Then
                    Me._targetTBox.Text = Me._sheet(ColKeys.Value, Me._sheet.ActivePosition.Row).Text
                    Me.Close()
                End If
            Case Mode.追加更新
                ' UpdateData runs first so the saved entries are the grid's current text; as the
                ' prompt says, the caller's box is not changed.
                If Me._edited Then
                    Select Case MessageBox.Show("編集内容を保存します。よろしいですか？" + ControlChars.NewLine + _
                                                "※ この操作では呼出元入力欄の内容は更新されません。", _
                                                Application.ProductName, _
                                                MessageBoxButtons.OKCancel, _
                                                MessageBoxIcon.Information)
                        Case System.Windows.Forms.DialogResult.OK
                            Me.UpdateData()
                            Me.WriteEkijoukaDocument()
                            Me._edited = False
                            ' SetCancelBtnenabled also sets the exec button's Enabled to _edited,
                            ' which is now False.
                            Me.SetCancelBtnenabled(False)
                    End Select
                End If
            Case Mode.削除
                If Me._sheet(ColKeys.Value, Me._sheet.ActivePosition.Row).Text.Length > 0 Then
                    Me.ExecDelete()
                End If
        End Select

        Return

    End Sub

    ''' <summary>
    ''' Discarding redraws from _tempDataList, which still holds the last loaded or saved entries,
    ''' so unsaved grid text is lost.
    ''' </summary>
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancel.Click
        If Me._edited Then
            Select Case MessageBox.Show("編集内容を破棄しますか？", _
                                   Application.ProductName, _
                                   MessageBoxButtons.OKCancel, _
                                   MessageBoxIcon.Information)
                Case System.Windows.Forms.DialogResult.OK
                    Me.tempDataView()
                    Me._edited = False
                    Me.SetCancelBtnenabled(False)
            End Select
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClose.Click
        Me.Close()
    End Sub

    Private Sub LiquefactionTextInputDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._titleLabel.Text = TitleText
    End Sub

    ''' <summary>
    ''' With unsaved edits, OK lets the close go on and Cancel keeps the form open. In both cases
    ''' WriteEkijoukaDocument then writes _tempDataList, which holds the last loaded or saved state
    ''' rather than the grid text, and saves.
    ''' </summary>
    Private Sub frmEkijouka_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me._edited Then
            If MessageBox.Show("編集内容は保存されません。よろしいですか？", _
                                   Application.ProductName, _
                                   MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.OK Then

                Me._edited = False
            Else
                e.Cancel = True
            End If
            Me.WriteEkijoukaDocument()
        End If
    End Sub

    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rBtn As RadioButton = CType(sender, RadioButton)
        If rBtn.Checked Then
            Select Case True
                Case (sender Is Me._readRadioButton)
                    Me._mode = Mode.参照
                    Me._btnExec.Text = LiquefactionTextInputDialog.ButtonSelectText
                    Me._btnCancel.Visible = False
                    Me._warningLabel.Visible = False
                    Me._wordWrapLabel.Visible = False
                    ' 参照 reloads from common data, while the other two modes only redraw the
                    ' current _tempDataList.
                    Me.LoadCommonData()

                Case (sender Is Me._updateRadioButton)
                    Me._mode = Mode.追加更新
                    Me._btnExec.Text = LiquefactionTextInputDialog.ButtonCommitText
                    Me._btnCancel.Visible = True
                    Me._btnCancel.Enabled = False
                    Me._warningLabel.Visible = True
                    Me._wordWrapLabel.Visible = Me._targetTBox.Multiline
                    ' Redraws the list padded to _maxRowCount rows, keeping the active row, then
                    ' clears _edited so the exec button starts disabled.
                    Me.tempDataView(Me._sheet.ActivePosition.Row)
                    Me._edited = False

                Case (sender Is Me._deleteRadioButton)
                    Me._mode = Mode.削除
                    Me._btnExec.Text = LiquefactionTextInputDialog.ButtonDeleteText
                    Me._btnCancel.Visible = False
                    Me._warningLabel.Visible = False
                    Me._wordWrapLabel.Visible = False
                    Me.tempDataView(Me._sheet.ActivePosition.Row)

            End Select
            Me.SetExecBtnenabled()
            Me._sheet.Focus()
        End If
        Return
    End Sub

    ''' <summary>
    ''' Repaints only when the active column is Value. A call right after SetDefaultCurrentcell,
    ''' which activates the No column, changes no colors.
    ''' </summary>
    Private Sub _sheet_CellEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _sheet.EnteredCell
        If Me._sheet.ActivePosition.Column = ColKeys.Value Then
            Me._saveReDraw = Me._sheet.Redraw
            Me._sheet.Redraw = False
            Dim isActiveRow As Boolean
            For n As Integer = 0 To Me._sheet.MaxRows - 1
                isActiveRow = (n = Me._sheet.ActivePosition.Row)
                ' 参照 and 削除 paint the whole active row blue with white text. 追加更新 marks only the
                ' active row's No cell and resets every Value cell to default colors.
                Select Case Me._mode
                    Case Mode.参照, Mode.削除
                        Me._sheet.Rows(n).BackColor = If(isActiveRow, _
                                                         Color.Blue, _
                                                         Color.Empty)

                        Me._sheet.Rows(n).ForeColor = If(isActiveRow, _
                                                         Color.White, _
                                                         Color.Black)

                    Case Mode.追加更新
                        Me._sheet(ColKeys.No, n).BackColor = If(isActiveRow, _
                                                                Color.Blue, _
                                                                Color.Empty)

                        Me._sheet(ColKeys.No, n).ForeColor = If(isActiveRow, _
                                                                Color.White, _
                                                                Color.Black)

                        Me._sheet(ColKeys.No + 1, n).BackColor = Color.Empty
                        Me._sheet(ColKeys.No + 1, n).ForeColor = Color.Black
                End Select
            Next
            Me._sheet.Redraw = True
        End If

        Return
    End Sub

    ''' <summary>
    ''' Skips the grid refills in tempDataView. A Value cell that had a value can't be set to
    ''' Nothing, because that change is canceled and the cell keeps its old text. A real change is
    ''' trimmed to fit and marks the dialog edited.
    ''' </summary>
    Private Sub _sheet_ValueChanging(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangingEventArgs) Handles _sheet.ValueChanging
        If _sheetEventCancel Then Return
        If e.Position.Column = ColKeys.Value Then
            If Not e.OldValue Is Nothing AndAlso e.Value Is Nothing Then
                e.Cancel = True
                Return
            End If
            If e.OldValue Is Nothing OrElse _
               e.OldValue.ToString <> e.Value.ToString Then

                Dim maxlen As Integer = Me._targetTBox.MaxLength
                ' The limit is measured with ZALLALORConstants.LenB, not with String.Length. Text
                ' over the caller's MaxLength is cut from the end one character at a time until it
                ' fits.
                Dim strlen As Integer = ZALLALORConstants.LenB(e.Value.ToString)

                ' With MaxLength 10 and a LenB of 12, the loop drops one trailing character per
                ' pass and keeps the first prefix whose LenB is 10 or less.
                If strlen > maxlen Then
                    Dim str As String = e.Value.ToString
                    Do
                        str = Mid(str, 1, str.Length - 1)
                        If ZALLALORConstants.LenB(str) <= maxlen Then
                            e.Value = str
                            Exit Do
                        End If
                    Loop
                End If

                ' Any accepted change enables exec, and cancel when it is visible.
                Me._edited = True
                Me.SetCancelBtnenabled(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' In 参照 mode a double-click does what the 選択 button does: it copies the active row's non-empty
    ''' text into the caller's box and closes.
    ''' </summary>
    Private Sub _sheet_Wclick(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ClickEventArgs) Handles _sheet.CellDoubleClick
        If Me._mode = Mode.参照 Then
            If Me._sheet(ColKeys.Value, Me._sheet.ActivePosition.Row).Text.Length > 0 Then
                Me._targetTBox.Text = Me._sheet(ColKeys.Value, Me._sheet.ActivePosition.Row).Text
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activates the No cell of row 0 when the sheet has rows, then runs the highlight handler.
    ''' </summary>
    Private Sub SetDefaultCurrentcell()
        If Me._sheet.Rows.Count > 0 Then
            Me._sheet.ActivePosition = New Position(ColKeys.No, 0)
            Me._sheet_CellEnter(Me._sheet, Nothing)
        End If
        Return
    End Sub

    ''' <summary>
    ''' Cancel is touched only while visible, which is in 追加更新 mode. In every mode the exec button's
    ''' Enabled is set to _edited.
    ''' </summary>
    Private Sub SetCancelBtnenabled(ByVal isEnabled As Boolean)
        If Me._btnCancel.Visible Then
            Me._btnCancel.Enabled = isEnabled
        End If
        Me._btnExec.Enabled = Me._edited
        Return
    End Sub

    ''' <summary>
    ''' In 参照 and 削除, exec is enabled whenever the sheet has rows; in 追加更新 only while there are
    ''' unsaved edits.
    ''' </summary>
    Private Sub SetExecBtnenabled()
        Select Case Me._mode
            Case Mode.参照, Mode.削除
                Me._btnExec.Enabled = (Me._sheet.MaxRows > 0)
            Case Mode.追加更新
                Me._btnExec.Enabled = Me._edited
        End Select
    End Sub

    ''' <summary>
    ''' none is only the field's starting value; initView moves to 参照 before the dialog is shown.
    ''' </summary>
    Private Enum Mode
        none
        参照
        追加更新
        削除
    End Enum

End Class
End Namespace
