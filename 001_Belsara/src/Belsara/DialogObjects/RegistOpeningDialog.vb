' Lets the user register openings, each with a spec symbol, width and height, in one grid sheet
' that is moved between three tab pages, one per block of 200 opening numbers (1–200, 201–400,
' 401–600). Each tab shows 200 slots as four column groups of 50 rows. SetOpenings fills the sheet
' from the active document's openings by number, and StoreOpenings writes the sheet back, adding,
' updating or removing openings. Before the sheet leaves a tab, through a tab switch or the
' Register button, CheckDuplication must pass for that tab and its rows are stored.
' _lastTabPageKey records which block the sheet currently holds, so saves go to that block.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports ZALLALOR
Imports ZALLALOR.Utils
Imports ZALLALOR.DateTimeUtils
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace Belsara.DialogObjects

    Partial Public Class RegistOpeningDialog
        Inherits DialogBase

        ''' <summary>
        ''' Column offsets inside one four-column group; the KeyDown handler maps an absolute column
        ''' to one of these with Mod _itemCols.
        ''' </summary>
        Private Enum ColIndexKeys
            No = 0
            仕様符号 = 1
            幅 = 2
            高さ = 3
            Max = 3
        End Enum

        ''' <summary>
        ''' Width of one group: number, symbol, width and height cells.
        ''' </summary>
        Private Const _itemCols As Integer = 4
        ''' <summary>
        ''' Number of groups across the sheet; with _itemRows this gives 4 × 50 = 200 slots per tab,
        ''' matching the 200-number span of each tab.
        ''' </summary>
        Private Const _itemSetCols As Integer = 4
        Private Const _itemRows As Integer = 50

        ''' <summary>
        ''' Values are stored in each tab page's Tag and double as one-based page indexes, so the
        ''' tab switch handler can go back with TabPages(key - 1). None means no block has been
        ''' loaded yet.
        ''' </summary>
        Private Enum TabPageKeys
            None = -1
            to200 = 1
            to400 = 2
            to600 = 3
        End Enum

        Private _lastTabPageKey As TabPageKeys = TabPageKeys.None

        ''' <summary>
        ''' Set while the tab switch handler reverts the selection itself, so the
        ''' SelectedIndexChanged that this raises is ignored instead of validating and storing
        ''' again.
        ''' </summary>
        Private _eventCancelFlg As Boolean = False

        Public Sub New()
            MyBase.New()

            '    この呼び出しは、Windowsフォーム デザイナで必要です。
            InitializeComponent()

        End Sub

        Public Sub New(ByVal root As ZALLALOR.Root)
            MyBase.New(root)

            '    この呼び出しは、Windowsフォーム デザイナで必要です。
            InitializeComponent()

            ' Cancel is the default, so any close other than through the Register button reports
            ' Cancel.
            DialogResult = DialogResult.Cancel
            Size = Root.AppConfig.GetFormSize(Me)
            Root.AppConfig.SetFormPosInScreen(Me)

            ' The tags let the handlers turn the selected page back into a block key.
            _to200TabPage.Tag = TabPageKeys.to200
            _to400TabPage.Tag = TabPageKeys.to400
            _to600TabPage.Tag = TabPageKeys.to600

            ' Enter is removed from the sheet's shortcuts so that it reaches the KeyDown handler,
            ' which moves on from the height cell.
            _openingSheet.ShortCuts.Remove(Keys.Enter)
            _groupTab.SelectedTab = _to200TabPage
            ' Loading the first block here also sets _lastTabPageKey; the Load event loads the
            ' selected tab again.
            SetOpenings(TabPageKeys.to200)

            _openingSheet.DisabledBackColor = Root.AppConfig.EnvironmentColors.NonEditCellBack

            root.SetHelpTopic(Me, HelpTopicIDs.開口部の登録)

            ActiveControl = _openingSheet

        End Sub

        ''' <summary>
        ''' Numbers run down each column group before moving right: for to400, row 5 of the third
        ''' group (columns 8–11) is 200 + 2 × 50 + 5 = 305. Every slot is cleared and its Tag reset
        ''' first, so nothing from the previously shown block remains. An opening found by number is
        ''' kept in the number cell's Tag for StoreOpenings to update.
        ''' </summary>
        Private Sub SetOpenings(ByVal tabPageKey As TabPageKeys)

            Dim colStart As Integer = 0
            Dim itemIdx As Integer = 0

            Select Case tabPageKey
                Case TabPageKeys.to200
                    itemIdx = 0
                Case TabPageKeys.to400
                    itemIdx = 200
                Case TabPageKeys.to600
                    itemIdx = 400
            End Select

            With _openingSheet
                ' Redraw stays off while all 200 slots are rewritten and is turned back on at the
                ' end.
                .Redraw = False
                Dim itemR As Integer
                Dim opening As Opening
                For itemR = 1 To _itemSetCols
                    colStart = 1 + (itemR - 1) * _itemCols
                    Dim r As Integer
                    For r = 1 To _itemRows
                        itemIdx += 1
                        .Clear(New Range(colStart - 1, r - 1, colStart - 1 + 3, r - 1), DataTransferMode.Value)
                        .Cells(colStart - 1, r - 1).Tag = Nothing
                        With .Cells(colStart - 1, r - 1)
                            .Text = itemIdx.ToString
                            .AlignHorizontal = AlignHorizontal.Right
                            .AlignVertical = AlignVertical.Center
                        End With
                        opening = Root.ActiveDocument.Openings.FindNumber(itemIdx)
                        If opening IsNot Nothing Then
                            .Cells(colStart - 1, r - 1).Tag = opening
                            .Cells(colStart - 1 + 1, r - 1).Text = opening.SpecSymbol
                            .Cells(colStart - 1 + 2, r - 1).Value = opening.Width
                            .Cells(colStart - 1 + 3, r - 1).Value = opening.Height
                        End If
                    Next
                Next
                .Redraw = True
            End With

            _lastTabPageKey = tabPageKey
        End Sub

        ''' <summary>
        ''' Reloads the block for the selected tab and does nothing if no tab is selected.
        ''' </summary>
        Public Sub LoadData()
            Dim tabPageKey As TabPageKeys = TabPageKeys.None
            If _groupTab.SelectedTab IsNot Nothing Then
                tabPageKey = CType(_groupTab.SelectedTab.Tag, TabPageKeys)
            End If
            If tabPageKey <> TabPageKeys.None Then
                SetOpenings(tabPageKey)
            End If
        End Sub

        ''' <summary>
        ''' Writes back only the block the sheet currently shows, since the other blocks were stored
        ''' when the user left their tabs. No duplication check is made here; the Register button
        ''' runs one first.
        ''' </summary>
        Public Sub SaveData()
            If _lastTabPageKey <> TabPageKeys.None Then
                StoreOpenings(_lastTabPageKey)
            End If
        End Sub

        Public Function IsEdited() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Walks the slots in the same order as SetOpenings, so each slot gets the same number. A
        ''' slot with a symbol updates the opening held in its Tag, or adds a new one, and gives it
        ''' the slot's number. A blank symbol removes any opening with that number, so clearing a
        ''' symbol deletes the opening.
        ''' </summary>
        Private Sub StoreOpenings(ByVal tabPageKey As TabPageKeys)

            Dim colStart As Integer = 0
            Dim itemIdx As Integer = 0

            Select Case tabPageKey
                Case TabPageKeys.to200
                    itemIdx = 0
                Case TabPageKeys.to400
                    itemIdx = 200
                Case TabPageKeys.to600
                    itemIdx = 400
            End Select

            Dim opening As Opening = Nothing
            With _openingSheet
                Dim itemR As Integer
                For itemR = 1 To _itemSetCols
                    colStart = 1 + (itemR - 1) * _itemCols
                    Dim r As Integer
                    For r = 1 To _itemRows
                        itemIdx += 1
                        Dim symbol As String = .Cells(colStart - 1 + 1, r - 1).Text.Trim
                        If symbol.Length > 0 Then
                            If .Cells(colStart - 1, r - 1).Tag IsNot Nothing Then
                                opening = CType(.Cells(colStart - 1, r - 1).Tag, Opening)
                            Else
                                opening = Root.ActiveDocument.Openings.Add()
                            End If
                            opening.SpecSymbol = symbol
                            opening.Number = itemIdx
                            ' Width or height text that does not parse becomes zero, because
                            ' TryParse writes zero on failure.
                            Decimal.TryParse(.Cells(colStart - 1 + 2, r - 1).Text, opening.Width)
                            Decimal.TryParse(.Cells(colStart - 1 + 3, r - 1).Text, opening.Height)
                        Else
                            opening = Root.ActiveDocument.Openings.FindNumber(itemIdx)
                            If opening IsNot Nothing Then
                                Root.ActiveDocument.Openings.Remove(opening)
                            End If
                        End If
                    Next
                Next
            End With
        End Sub

        ''' <summary>
        ''' Returns True when the tab's symbols clash, after placing the cursor on the offending
        ''' symbol cell and showing a warning. Three cases are checked in slot order: the same
        ''' symbol twice in this tab, two symbols here that differ only in letter case, and a symbol
        ''' that FindSymbol finds on an opening numbered outside this tab's range. The first clash
        ''' found stops the scan.
        ''' </summary>
        Private Function CheckDuplication(ByVal tabPageKey As Integer) As Boolean
            Dim colStart As Integer = 0
            Dim errval As String = ""
            Dim itemIdx As Integer = 0
            Dim list As New List(Of String)
            Dim listLower As New List(Of String)
            Dim isLowerERR As Boolean = False

            Select Case tabPageKey
                Case CType(TabPageKeys.to200, Integer)
                    itemIdx = 0
                Case CType(TabPageKeys.to400, Integer)
                    itemIdx = 200
                Case CType(TabPageKeys.to600, Integer)
                    itemIdx = 400
            End Select

            Dim opening As Opening = Nothing
            ' groupIdx keeps the block's base, so the allowed range is groupIdx + 1 to groupIdx +
            ' 200, e.g. 201–400 for to400.
            Dim groupIdx As Integer = itemIdx

            With _openingSheet
                Dim itemR As Integer
                For itemR = 1 To _itemSetCols
                    colStart = 1 + (itemR - 1) * _itemCols
                    Dim r As Integer
                    For r = 1 To _itemRows
                        itemIdx += 1
                        Dim symbol As String = .Cells(colStart - 1 + 1, r - 1).Text.Trim
                        If symbol.Length > 0 Then
                            If list.Contains(symbol) Then
                                '' list内の要素と重複
                                .ActivePosition = New Position(colStart - 1 + 1, r - 1)
                                errval = symbol
                                ' Exit For leaves only the row loop; the errval check after it
                                ' leaves the group loop.
                                Exit For
                            ElseIf listLower.Contains(symbol.ToLower) Then
                                '' listLower内の要素と重複
                                .ActivePosition = New Position(colStart - 1 + 1, r - 1)
                                errval = symbol
                                isLowerERR = True
                                Exit For
                            Else
                                list.Add(symbol)
                                listLower.Add(symbol.ToLower)
                            End If
                            opening = Root.ActiveDocument.Openings.FindSymbol(symbol)
                            If opening IsNot Nothing Then
                                ' An opening numbered inside this block is not a clash, because
                                ' this tab's rows are what StoreOpenings will write for those
                                ' numbers.
                                If opening.Number < groupIdx + 1 Or opening.Number > groupIdx + 200 Then      '' グループの範囲外に存在
                                    .ActivePosition = New Position(colStart - 1 + 1, r - 1)
                                    errval = symbol
                                    ' A found symbol that differs from the typed one differs only
                                    ' in case, so the note about letter case is added to the
                                    ' message.
                                    If opening.SpecSymbol <> symbol Then
                                        isLowerERR = True
                                    End If
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    If errval.Length > 0 Then Exit For
                Next
            End With

            '' エラーあり
            If errval.Length > 0 Then
                Dim msg As String = "仕様符合が重複しています。"
                If isLowerERR Then
                    msg += Environment.NewLine & "(アルファベットの大文字、小文字のみ異なる仕様符合は登録できません。)"
                End If
                MessageBox.Show(msg & Environment.NewLine & Environment.NewLine & errval, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                _openingSheet.Focus()
            End If

            Return errval.Length > 0

        End Function

        ''' <summary>
        ''' The single sheet is moved onto the newly selected page first. The block that was showing
        ''' is then checked. On a clash, the selection and the sheet go back to its page, with
        ''' _eventCancelFlg set so the nested event does nothing. Otherwise that block is stored
        ''' before the new one is loaded, so edits carry over between tabs.
        ''' </summary>
        Private Sub _groupTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _groupTab.SelectedIndexChanged
            If _eventCancelFlg Then
                Exit Sub
            End If
            _openingSheet.Parent = _groupTab.SelectedTab
            If _lastTabPageKey <> TabPageKeys.None Then
                If CheckDuplication(CInt(_lastTabPageKey)) Then
                    _eventCancelFlg = True
                    ' Keys 1–3 map to page indexes 0–2.
                    _groupTab.SelectedTab = _groupTab.TabPages(CInt(_lastTabPageKey) - 1)
                    _openingSheet.Parent = _groupTab.SelectedTab
                    _eventCancelFlg = False
                    _openingSheet.Focus()
                    Exit Sub
                End If
                StoreOpenings(_lastTabPageKey)
            End If
            Dim tabPageKey As TabPageKeys = CType(_groupTab.SelectedTab.Tag, TabPageKeys)
            SetOpenings(tabPageKey)
            _openingSheet.Focus()
            _lastTabPageKey = tabPageKey
        End Sub

        ''' <summary>
        ''' Enter or Tab on a height cell (column Mod 4 = 3) moves to the number cell of the next
        ''' row in the same group. From the last row it moves to the first row of the next group.
        ''' For example, column 7, row 10 goes to column 4, row 11, and column 7, row 49 goes to
        ''' column 8, row 0. A target beyond the sheet's columns or rows is ignored.
        ''' </summary>
        Private Sub _openingSheet_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles _openingSheet.KeyDown

            Select Case e.KeyCode
                Case Keys.Return, Keys.Tab
                    Dim colIdxKey As ColIndexKeys
                    Dim c As Integer = _openingSheet.ActivePosition.Column
                    Dim r As Integer = _openingSheet.ActivePosition.Row
                    colIdxKey = CType(_openingSheet.ActivePosition.Column Mod _itemCols, ColIndexKeys)
                    Select Case colIdxKey
                        Case ColIndexKeys.高さ
                            r += 1
                            If r > _itemRows - 1 Then
                                c = c + 1
                                r = 0
                            Else
                                c = c - 3
                            End If
                            If c <= _openingSheet.Columns.Count - 1 And r <= _openingSheet.Rows.Count - 1 Then
                                _openingSheet.ActivePosition = New Position(c, r)
                            End If
                    End Select

            End Select

        End Sub

        Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _registButton.Click
            ' The block that is showing is checked before saving; on a clash the dialog stays
            ' open.
            If CheckDuplication(CInt(_lastTabPageKey)) Then
                Exit Sub
            End If
            Me.SaveData()
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End Sub

        Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
            DialogResult = DialogResult.Cancel
            Close()
        End Sub

        Private Sub RegistOpeningDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            ' Runs on every close, whether through Register or Cancel.
            Root.AppConfig.SetFormBounds(Me)
        End Sub

        Private Sub RegistOpeningDialog_Load(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles MyBase.Load
            ' Reloads the selected tab once the form has loaded.
            LoadData()
            _openingSheet.ProcessTabKey = True
        End Sub

    End Class
End Namespace
