' Hosts a changing set of CheckBox items inside a container panel that can sit in a group box,
' arranges them, and can keep at most one of them checked. AddItem and RemoveItem keep the
' _checkBoxes list, the panel's child controls and the CheckedChanged wiring in step. That list is
' what the layout, the lookups and the exclusive-selection handler all iterate over.
' RefreshControlArrangement picks a vertical stack, a fixed-pitch grid or a wrapping flow, and it
' rewrites _maxRows, and in one case _maxColumns, as it runs. It is called from several property
' setters, from Refresh and from run-time resizes, but not from AddItem or the plain numeric
' setters, so callers must call Refresh after changing those. Each item's check change is raised
' again as this control's own CheckedChanged event, carrying that item.
Option Explicit On
Option Infer On

''' <summary>
''' グループ・チェックボックス・コントロール
''' </summary>
''' <remarks>
''' </remarks>
Partial Public Class GroupCheckBox
    Inherits UserControl

    ''' <summary>
    ''' チェックボックスのアイテム。
    ''' </summary>
    ''' <remarks>
    ''' デザイナで作成できるコントロールと、実行時に生成されるコントロールの
    ''' 区別をつけるために使用している
    ''' </remarks>
    Private _checkBoxes As List(Of CheckBox) = New List(Of CheckBox)()

    ''' <summary>
    ''' Column count for the fixed-pitch grid and the divisor in ItemWidth. With the Columns
    ''' priority key it is an input; with any other key the fixed-pitch layout overwrites it from
    ''' the item count and _maxRows.
    ''' </summary>
    Private _maxColumns As Integer = 1
    ''' <summary>
    ''' Row count. The fixed-pitch and flow layouts both reset it to 1 and add one for each wrapped
    ''' row, so after a layout it holds the number of rows actually used. Under a non-Columns
    ''' priority key it is first read as the input row count.
    ''' </summary>
    Private _maxRows As Integer = 1

    ''' <summary>
    ''' 行列優先キー
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _rowColumnPriorityKey As GroupCheckBoxRowColumnPriorityKeys = GroupCheckBoxRowColumnPriorityKeys.Columns

    ''' <summary>
    ''' 更新可否状態
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _updatable As Boolean = True

    ''' <summary>
    ''' コンテナ幅固定フラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _fixedColumnPitch As Boolean = False

    ''' <summary>
    ''' コンテナ幅固定ピッチ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _maximumColumnSpan As Integer = 0

    ''' <summary>
    ''' アイテムの高さ
    ''' </summary>
    ''' <remarks>
    ''' デフォルトは17ピクセル
    ''' </remarks>
    Private _itemHeight As Integer = 17

    ''' <summary>
    ''' 排他選択フラグ
    ''' </summary>
    ''' <remarks>
    ''' True:排他モードのON
    ''' False:排他モードのOFF
    ''' </remarks>
    Private _exclusive As Boolean = True

    ''' <summary>
    ''' 自動縦幅補正フラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _autoHeight As Boolean = False

    ''' <summary>
    ''' 選択解除中フラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _checkCancel As Boolean = False

    ''' <summary>
    ''' 項目間の水平スペース
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _itemSpace As Integer = 5

    ''' <summary>
    ''' 項目間の垂直スペース
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _itemVerticalSpace As Integer = 5

    ''' <summary>
    ''' グループ・ボックスを表示するフラグ
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private _showGroupBox As Boolean = True

    ''' <summary>
    ''' When True, RefreshControlArrangement stacks the items in a single column and skips the grid,
    ''' flow and AutoHeight handling.
    ''' </summary>
    Private _rowMode As Boolean = False


    ''' <summary>
    ''' グループ・チェックボックスのデフォルトコンストラクタ。
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub New()

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' アイテムリストを返す
    ''' </summary>
    ''' <value>
    ''' チェックボックスのリスト
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public ReadOnly Property Items As List(Of CheckBox)
        Get
            ' Returns the live list, not a copy. Adding to it directly skips the control creation,
            ' parenting and event wiring that AddItem does, so change the items through AddItem
            ' and RemoveItem.
            Return _checkBoxes
        End Get
    End Property


    ''' <summary>
    ''' キーに対応するインデックスのアイテムを返す
    ''' </summary>
    ''' <value>
    ''' チェックボックス・アイテム
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public ReadOnly Property Items(key As Integer) As CheckBox
        Get
            ' The key is a zero-based position in insertion order; an index outside 0 to Count - 1
            ' throws from the List indexer.
            Return _checkBoxes(key)
        End Get
    End Property

    ''' <summary>
    ''' Tells whether the given box is in this group's item list, for example before passing it to
    ''' RemoveItem.
    ''' </summary>
    Public Function ContainsValue(item As CheckBox) As Boolean
        Return _checkBoxes.Contains(item)
    End Function

    ''' <summary>
    ''' The group box that frames the item panel while ShowGroupBox is True.
    ''' </summary>
    Public ReadOnly Property GroupBox() As GroupBox
        Get
            Return _groupBox
        End Get
    End Property

    ''' <summary>
    ''' AddItem parents every item to this panel, and each layout position is measured from its
    ''' padding, so its Padding and Width drive the arrangement.
    ''' </summary>
    Public ReadOnly Property ContainerPanel() As Panel
        Get
            Return _containerPanel
        End Get
    End Property


    Public Property RowMode As Boolean
        Get
            Return _rowMode
        End Get
        Set(value As Boolean)
            _rowMode = value
            ' Re-runs the layout so the switch between row mode and the other modes takes effect
            ' at once.
            RefreshControlArrangement()
        End Set
    End Property

    Public Property ShowGroupBox() As Boolean
        Get
            Return _showGroupBox
        End Get
        Set(value As Boolean)
            _showGroupBox = value
            ' SuspendLayout and ResumeLayout(True) bracket the reparenting, the visibility change
            ' and the rearrangement, so layout is performed once at the end instead of after each
            ' change.
            SuspendLayout()
            ' Inside the group box the panel sits below its caption, and AutoHeight then resizes
            ' the group box rather than the whole control.
            If _showGroupBox Then
                ' グループ・ボックスを表示する
                Me._containerPanel.Parent = _groupBox
                Me._groupBox.Visible = True
            Else
                ' グループ・ボックスを表示しない
                Me._containerPanel.Parent = Me
                ' Without the group box the panel becomes a direct child of this control, and
                ' AutoHeight resizes the control itself.
                Me._groupBox.Visible = False
            End If
            RefreshControlArrangement()
            ResumeLayout(True)
        End Set
    End Property

    ''' <summary>
    ''' グループボックスに表示する汎言語を取得／設定する
    ''' </summary>
    ''' <value>
    ''' 文字列
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property GroupBoxText As String
        Get
            ' Caption of the group box; it is seen only while ShowGroupBox is True.
            Return _groupBox.Text
        End Get
        Set(value As String)
            _groupBox.Text = value
        End Set
    End Property

    ''' <summary>
    ''' アイテムが選択されていない場合に表示する文字列を取得／設定する
    ''' </summary>
    ''' <value>
    ''' 文字列
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property NonItemText As String
        Get
            ' RefreshControlArrangement shows this label at the panel's top-left padding when the
            ' group has no items, and hides it otherwise.
            Return _nonItemMessageLabel.Text
        End Get
        Set(value As String)
            _nonItemMessageLabel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' チェック・ボックス・アイテムを追加する
    ''' </summary>
    ''' <param name="text">
    ''' 追加するチェックボックスのテキスト
    ''' </param>
    ''' <param name="itemData">
    ''' チェックボックスのタグに設定するデータ
    ''' </param>
    ''' <returns>
    ''' 追加したアイテム
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Function AddItem(text As String, Optional itemData As Object = Nothing) As CheckBox

        ' Starts auto-sized without ellipsis; the fixed-pitch layout switches both settings, and
        ' the flow layout sets them back.
        Dim newCheckBox As New CheckBox
        newCheckBox.AutoSize = True
        newCheckBox.AutoEllipsis = False
        newCheckBox.Text = text
        newCheckBox.TextAlign = ContentAlignment.MiddleLeft
        ' タグは必要に応じてセットされていなれければ設定しない
        If itemData IsNot Nothing Then
            ' Tag is the value FindItemByTag compares against, either by identity or by value.
            newCheckBox.Tag = itemData
        End If

        ' 実行時生成コントロールの記録
        _checkBoxes.Add(newCheckBox)
        ' コントロールの登録
        Controls.Add(newCheckBox)
        ' 親コントロールの定義
        ' Contorols.Add() の後に定義しないと例外発生
        newCheckBox.Parent = Me._containerPanel

        '選択イベントの登録
        AddHandler newCheckBox.CheckedChanged, AddressOf CheckBox_CheckedChanged


        ' The new box is not positioned yet, because AddItem does not call
        ' RefreshControlArrangement; call Refresh after adding items to lay them out.
        Return newCheckBox
    End Function


    ''' <summary>
    ''' Undoes AddItem: detaches the control, unhooks the handler, drops it from the list and
    ''' disposes it, so the passed box cannot be reused. A box that is not in this group is still
    ''' unhooked and disposed, while the list removal does nothing. The remaining items are not
    ''' re-laid out here.
    ''' </summary>
    Public Sub RemoveItem(item As CheckBox)
        ' コントロールの登録解除
        Controls.Remove(item)

        ' 選択イベントの登録解除
        RemoveHandler item.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' コントロールの記録解除
        _checkBoxes.Remove(item)

        ' リソース破棄
        item.Dispose()
    End Sub


    Public Sub Clear()
        ' Takes index 0 each time because RemoveItem shrinks the list; a For Each over _checkBoxes
        ' would fail, since the list changes during enumeration. Three items take three passes at
        ' Count 3, 2 and 1, and Count 0 ends the loop.
        While _checkBoxes.Count > 0
            RemoveItem(_checkBoxes(0))
        End While
    End Sub

    ''' <summary>
    ''' 選択したアイテムを返す
    ''' </summary>
    ''' <returns>
    ''' チェックボックス・アイテム
    ''' 見つからない場合はNothing
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Function CheckedItem() As CheckBox
        ' Returns the first checked box in insertion order. In exclusive mode that is the only
        ' checked box; with Exclusive off, any later checked boxes are not reported.
        For Each item As CheckBox In _checkBoxes
            If item.Checked Then
                Return item
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' 指定したテキストをもつ項目を検索し返す
    ''' </summary>
    ''' <param name="target">
    ''' 検索するテキスト
    ''' </param>
    ''' <returns>
    ''' チェックボックス・アイテム
    ''' 見つからない場合はNothing
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Function FindItemByText(target As String) As CheckBox
        ' Matches the whole text; the first match in insertion order wins, so a duplicate text
        ' hides the later items.
        For Each item As CheckBox In _checkBoxes
            If item.Text = target Then
                Return item
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' 指定したタグをもつ項目を検索し返す
    ''' </summary>
    ''' <param name="target">
    ''' 検索するタグ
    ''' </param>
    ''' <returns>
    ''' チェックボックス・アイテム
    ''' 見つからない場合はNothing
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Public Function FindItemByTag(target As Object, Optional valueType As Boolean = False) As CheckBox
        For Each item As CheckBox In _checkBoxes
            ' With valueType True the comparison is late-bound value equality, so a Tag of 5
            ' matches a separately boxed 5. With False only the very same object instance matches,
            ' which suits reference-type tags.
            If valueType Then
                If item.Tag = target Then
                    Return item
                End If
            Else
                If CObj(item.Tag) Is target Then
                    Return item
                End If
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' コンテナの列の最大値
    ''' </summary>
    ''' <value>
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property MaxColumns() As Integer
        Get
            Return _maxColumns
        End Get
        Set(value As Integer)
            ' Stored only; nothing is rearranged until Refresh, a resize or an arranging setter
            ' runs. The value also divides in ItemWidth, so it must be at least 1 for the
            ' fixed-pitch layout.
            _maxColumns = value
        End Set
    End Property


    ''' <summary>
    ''' コンテナの行の最大値
    ''' </summary>
    ''' <value>
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property MaxRows() As Integer
        Get
            Return _maxRows
        End Get
        Set(value As Integer)
            ' Read as an input only by the fixed-pitch layout under a non-Columns priority key,
            ' where it divides the item count. Like MaxColumns, setting it does not trigger a
            ' layout.
            _maxRows = value
        End Set
    End Property


    ''' <summary>
    ''' 列の最大幅
    ''' </summary>
    ''' <value>
    ''' ピクセル
    ''' </value>
    ''' <remarks>
    ''' 指定値が0以下の場合は無効になる
    ''' </remarks>
    Public Property MaximumColumnSpan As Integer
        Get
            Return _maximumColumnSpan
        End Get
        Set(value As Integer)
            ' Read only through ItemWidth, so it affects only the fixed-pitch grid, and changing
            ' it shows only after a Refresh.
            _maximumColumnSpan = value
        End Set
    End Property


    ''' <summary>
    ''' グループコントロールを再描画する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Repaints first, then repositions the items, so Refresh is how to apply settings whose
        ' setters do not re-run the layout.
        RefreshControlArrangement()
    End Sub


    ''' <summary>
    ''' グループの更新可否状態
    ''' </summary>
    ''' <value>
    ''' True : 更新可能
    ''' False : 更新不可能
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property Updatable As Boolean
        Get
            Return _updatable
        End Get
        Set(value As Boolean)
            _updatable = value
            RefreshControlArrangement()
        End Set
    End Property


    ''' <summary>
    ''' コンテナの縦幅自動補正フラグ
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    Public Property AutoHeight() As Boolean
        Get
            Return _autoHeight
        End Get
        Set(value As Boolean)
            ' Read only by the grid and flow layouts, at the end of a layout pass; set it before
            ' calling Refresh.
            _autoHeight = value
        End Set
    End Property


    ''' <summary>
    ''' 排他モードフラグ
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' </remarks>
    Public Property Exclusive() As Boolean
        Get
            Return _exclusive
        End Get
        Set(value As Boolean)
            ' Takes effect on the next check change; boxes that are already checked stay checked
            ' when exclusive mode is turned on.
            _exclusive = value
        End Set
    End Property


    ''' <summary>
    ''' コントロールの行列優先キー
    ''' </summary>
    ''' <value>
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property GroupCheckBoxRowColumnPriorityKey As GroupCheckBoxRowColumnPriorityKeys
        Get
            Return _rowColumnPriorityKey
        End Get
        Set(value As GroupCheckBoxRowColumnPriorityKeys)
            _rowColumnPriorityKey = value
            ' Any value other than Columns, None and Cross included, makes the fixed-pitch layout
            ' derive the column count from MaxRows.
            RefreshControlArrangement()
        End Set
    End Property


    ''' <summary>
    ''' アイテムの幅
    ''' </summary>
    ''' <value>
    ''' デフォルトは コンテナの幅 / _maxColumns
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    ReadOnly Property ItemWidth() As Integer
        Get
            ' Splits the panel's inner width into _maxColumns equal cells after removing one
            ' _itemSpace between each pair of adjacent columns, using integer division. For a 400
            ' px panel with 5 px padding on each side, _itemSpace 5 and 3 columns: (400 - 5 - 5 -
            ' 10) \ 3 = 126. A positive _maximumColumnSpan such as 100 then caps the result at
            ' 100.
            Dim ret As Integer

            ' アイテムの横幅を算出する
            ret = ((Me._containerPanel.Width - Me._containerPanel.Padding.Left) - Me._containerPanel.Padding.Right - _itemSpace * (_maxColumns - 1)) \ _maxColumns
            If _maximumColumnSpan > 0 And ret > _maximumColumnSpan Then
                ret = _maximumColumnSpan
            End If

            Return ret
        End Get
    End Property


    ''' <summary>
    ''' アイテムの高さ
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' デフォルトは17ピクセル
    ''' </remarks>
    Public Property ItemHeight() As Integer
        Get
            Return _itemHeight
        End Get
        Set(value As Integer)
            _itemHeight = value
        End Set
    End Property


    ''' <summary>
    ''' アイテムの水平スペース
    ''' </summary>
    ''' <value>
    ''' デフォルトは5ピクセル
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property ItemSpace() As Integer
        Get
            Return _itemSpace
        End Get
        Set(value As Integer)
            _itemSpace = value
        End Set
    End Property


    ''' <summary>
    ''' アイテムの垂直スペース
    ''' </summary>
    ''' <value>
    ''' デフォルトは5ピクセル
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property ItemVerticalSpace() As Integer
        Get
            Return _itemVerticalSpace
        End Get
        Set(value As Integer)
            _itemVerticalSpace = value
        End Set
    End Property


    ''' <summary>
    ''' コンテナ幅固定のフラグ
    ''' </summary>
    ''' <value>
    ''' 幅固定の場合Trueがセットされる
    ''' </value>
    ''' <remarks>
    ''' </remarks>
    Public Property FixedColumnPitch() As Boolean
        Get
            Return _fixedColumnPitch
        End Get
        Set(value As Boolean)
            _fixedColumnPitch = value
            RefreshControlArrangement()
        End Set
    End Property


    Protected Sub RefreshControlArrangement()

        ' With no items only the placeholder label is shown, and the method returns before any
        ' mode runs, so the window height and the row and column counts keep their previous
        ' values.
        If _checkBoxes.Count = 0 Then
            ' チェックボックスのアイテムがない場合
            Me._nonItemMessageLabel.Location = New Point(Me._containerPanel.Padding.Left, Me._containerPanel.Padding.Top)
            Me._nonItemMessageLabel.Visible = True
            Return
        Else
            Me._nonItemMessageLabel.Visible = False
        End If

        ' Row mode places one box per line at the left padding, with lines _itemHeight +
        ' _itemVerticalSpace apart (22 px with the defaults). AutoSize is on and no height
        ' adjustment is made.
        If _rowMode Then
            Dim position As New Point(Me._containerPanel.Padding.Left, Me._containerPanel.Padding.Top)
            For Each checkBox As CheckBox In _checkBoxes
                checkBox.AutoSize = True
                checkBox.Location = New Point(position.X, position.Y)
                position.Y += (_itemVerticalSpace + _itemHeight)
            Next
        Else
            If _fixedColumnPitch Then
                ' コントロールを設定された行数、列数で等間隔に配置する
                If _checkBoxes.Count > 0 Then
                    ' Derives the missing dimension by ceiling division. Columns priority: 7 items
                    ' in 3 columns give (7 - 1) \ 3 + 1 = 3 rows. Otherwise 7 items in 2 rows give
                    ' (7 - 1) \ 2 + 1 = 4 columns, and that value stays in _maxColumns and feeds
                    ' ItemWidth.
                    If _rowColumnPriorityKey = GroupCheckBoxRowColumnPriorityKeys.Columns Then
                        ' 列数優先
                        _maxRows = ((_checkBoxes.Count - 1) \ _maxColumns) + 1
                    Else
                        ' 行数優先
                        _maxColumns = ((_checkBoxes.Count - 1) \ _maxRows) + 1
                    End If
                Else
                    ' 要素数０の場合
                    _maxColumns = 1
                    _maxRows = 1
                End If

                ' Each cell is ItemWidth wide and the column pitch is ItemWidth plus _itemSpace.
                ' With left padding 5, ItemWidth 126 and _itemSpace 5, the three columns start at
                ' X = 5, 136 and 267. The _maxRows value computed above is discarded and counted
                ' again from the wraps below.
                Dim position As New Point(Me._containerPanel.Padding.Left, Me._containerPanel.Padding.Top)
                Dim colCounter As Integer
                ' 行数を再度計算する
                _maxRows = 1
                colCounter = 0
                For Each item As CheckBox In _checkBoxes
                    ' 自動延伸を off にする
                    item.AutoSize = False
                    ' 表示幅を超える文字列に対し　... を表示する
                    item.AutoEllipsis = True

                    ' 列数オーバーに対する処理
                    If colCounter + 1 > _maxColumns Then
                        ' 次行へ
                        colCounter = 0
                        position.Y += (_itemVerticalSpace + _itemHeight)
                        position.X = Me._containerPanel.Padding.Left
                        ' 行数を加算する
                        _maxRows = _maxRows + 1
                    End If

                    ' The box height includes the vertical space, so with the defaults each box is
                    ' 22 px tall and equals the row pitch. ItemWidth is evaluated again for each
                    ' item from the current panel width and _maxColumns.
                    colCounter += 1
                    ' コントロールの横幅
                    item.Size = New Size(Me.ItemWidth, _itemHeight + _itemVerticalSpace)
                    ' 行の先頭ではない場合
                    If (colCounter > 1) Then
                        ' コントロールの横間隔をスペース１本分空ける
                        position.X += _itemSpace
                    End If

                    ' コントロール位置を更新する
                    item.Location = New Point(position.X, position.Y)

                    ' コントロールの表示設定
                    item.Visible = True

                    ' 次の列へ
                    position.X += Me.ItemWidth
                Next

                ' コントロールの縦幅をレイアウトに合わせる
                If _autoHeight Then
                    ' position.Y is the top of the last row, so the content needs position.Y +
                    ' _itemHeight plus the bottom padding and one extra pixel. The group box adds
                    ' its own frame, its height minus the panel height, on top. With top and
                    ' bottom padding 5 and three rows at the defaults: the last row is at 5 + 2 *
                    ' 22 = 49, and the content is 49 + 17 + 5 + 1 = 72.
                    If _showGroupBox Then
                        ' グループボックスが表示されている場合
                        Me._groupBox.Height = _groupBox.Height - _containerPanel.Height + position.Y + _itemHeight + Me._containerPanel.Padding.Bottom + 1
                    Else
                        ' Changing Me.Height raises SizeChanged, which at run time calls this
                        ' method again with the new size.
                        Me.Height = position.Y + _itemHeight + Me._containerPanel.Padding.Bottom + 1
                    End If
                End If
            Else
                ' コントロールのサイズに合わせて
                ' 列数と行数を可変的に変化させる
                Dim position As New Point(Me._containerPanel.Padding.Left, Me._containerPanel.Padding.Top)

                ' 行数を再度計算する
                _maxRows = 1
                ' Flow mode: boxes keep their natural width, wrap when the next one would pass the
                ' right padding, and are placed _itemVerticalSpace \ 2 below the row top (2 px by
                ' default).
                For Each checkBox As CheckBox In _checkBoxes
                    ' 自動延伸を on にする
                    checkBox.AutoSize = True
                    ' 表示幅を超える文字列に対し　... を表示する:off
                    checkBox.AutoEllipsis = False

                    ' The test includes the gap before the box. With panel width 300, right
                    ' padding 5, position.X 200, _itemSpace 5 and a 100 px box: 200 + 5 + 100 =
                    ' 305 > 295, so the box wraps to the next row.
                    If (position.X + _itemSpace + checkBox.Width > _containerPanel.Width - _containerPanel.Padding.Right) Then
                        ' 次行へ
                        position.Y += (_itemVerticalSpace + _itemHeight)
                        position.X = Me._containerPanel.Padding.Left
                        ' 行数を加算する
                        _maxRows = _maxRows + 1
                    End If

                    ' コントロール位置を更新する
                    checkBox.Location = New Point(position.X, position.Y + _itemVerticalSpace \ 2)

                    ' コントロールの表示設定
                    checkBox.Visible = True

                    ' 次の列へ
                    position.X += (_itemSpace + checkBox.Width)
                Next

                ' コントロールの縦幅をレイアウトに合わせる
                If _autoHeight Then
                    ' Uses the same height formula as the grid branch. Without the group box the
                    ' control's own Height changes, which raises SizeChanged and triggers another
                    ' layout at run time.
                    If _showGroupBox Then
                        ' グループボックスが表示されている場合
                        Me._groupBox.Height = _groupBox.Height - _containerPanel.Height + position.Y + _itemHeight + _containerPanel.Padding.Bottom + 1
                    Else
                        Me.Height = position.Y + _itemHeight + Me._containerPanel.Padding.Bottom + 1
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' チェック選択イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' 排他選択の場合は、他の項目の選択を解除する
    ''' </remarks>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' _checkCancel is True only while this handler is unchecking other items. The
        ' CheckedChanged events raised by those changes stop here, so the group raises its own
        ' event once, for the box that started the change.
        If _checkCancel Then
            ' 選択解除中の場合
            Return
        End If

        Dim selectedItem As CheckBox = CType(sender, CheckBox)

        ' Try/Finally resets _checkCancel even if unchecking an item throws; a flag left True
        ' would make every later check change return early.
        If _exclusive Then
            ' 排他モードの場合
            Try
                ' 選択解除中として設定　排他選択
                _checkCancel = True

                ' Only a box becoming checked clears the others. Unchecking a box leaves the rest
                ' as they are, so in exclusive mode all boxes can end up unchecked.
                If selectedItem.Checked Then
                    For Each item As CheckBox In _checkBoxes
                        If item IsNot selectedItem AndAlso item.Checked Then
                            ' 選択されているアイテムの選択を解除する
                            item.Checked = False
                        End If
                    Next
                End If
            Finally
                ' 選択解除中フラグを解除
                _checkCancel = False
            End Try
        End If

        ' Raised for both checking and unchecking, and also when Exclusive is off.
        RaiseEvent CheckedChanged(Me, New GroupCheckBoxCheckedChangedEventArgs(selectedItem))
    End Sub


    ''' <summary>
    ''' In the designer only, draws guides on the item panel: an outline, an inner rectangle inset
    ''' by the panel padding, a horizontal line every _itemHeight + _itemVerticalSpace, and the
    ''' control name centred on a white patch. With an inner top of 5, a bottom of 100 and the
    ''' default 22 px pitch, lines fall at 5, 27, 49, 71 and 93.
    ''' </summary>
    Private Sub Container_Paint(sender As Object, e As PaintEventArgs) Handles _containerPanel.Paint
        ' デザインモードの場合
        If Me.DesignMode Then
            Dim graphic As Graphics
            Dim borderWidth As Point

            borderWidth = New Point()
            If Me.BorderStyle = BorderStyle.FixedSingle Then
                borderWidth = New Point(1, 1)
            ElseIf Me.BorderStyle = BorderStyle.Fixed3D Then
                borderWidth = New Point(0, 0)
            Else
                borderWidth = New Point(2, 2)
            End If

            ' 描画オブジェクトの生成
            graphic = e.Graphics

            ' コンテナの境界線描画
            Dim containBounds As Rectangle = New Rectangle(e.ClipRectangle.Left, e.ClipRectangle.Top, e.ClipRectangle.Width - 1, e.ClipRectangle.Height - 1)
            ' 境界線を描画する
            graphic.DrawRectangle(Pens.Black, containBounds)

            ' コンテナ矩形領域境界線を描画する
            Dim containRectBounds As Rectangle = New Rectangle(e.ClipRectangle.Left + Me._containerPanel.Padding.Left, e.ClipRectangle.Top + Me._containerPanel.Padding.Top, e.ClipRectangle.Width - 1 - (Me._containerPanel.Padding.Left + Me._containerPanel.Padding.Right), e.ClipRectangle.Height - 1 - (Me._containerPanel.Padding.Top + Me._containerPanel.Padding.Bottom))
            ' 境界線を描画する
            graphic.DrawRectangle(Pens.Black, containRectBounds)

            Dim y As Integer
            y = containRectBounds.Top
            While y < containRectBounds.Bottom
                ' 行の下線を描画する
                graphic.DrawLine(Pens.Black, containRectBounds.Left, y, containRectBounds.Right, y)

                y += _itemHeight + _itemVerticalSpace
            End While

            Dim boundsSize As SizeF = graphic.MeasureString(Me.Name, Me.Font)
            Dim namePosition As Point = New Point(CInt((e.ClipRectangle.Width - boundsSize.Width) \ 2), CInt((e.ClipRectangle.Height - boundsSize.Height) \ 2))
            graphic.FillRectangle(Brushes.White, namePosition.X, namePosition.Y, CInt(boundsSize.Width), CInt(boundsSize.Height))
            graphic.DrawString(Me.Name, Me.Font, Brushes.Black, namePosition)
        End If
    End Sub

    ''' <summary>
    ''' Draws the same designer overlay on the control itself, using the control's Padding. The
    ''' inner rectangle is raised by twice the border width chosen from BorderStyle: 2 px for
    ''' FixedSingle, 0 for Fixed3D and 4 otherwise. Each guide line is numbered from 1, and the name
    ''' sits on a red patch.
    ''' </summary>
    Private Sub GroupCheckBox_Paint(sender As Object, e As PaintEventArgs)
        ' デザインモードの場合
        If Me.DesignMode Then
            Dim graphic As Graphics
            Dim rowCounter As Integer
            Dim borderWidth As Point

            borderWidth = New Point()
            If Me.BorderStyle = BorderStyle.FixedSingle Then
                borderWidth = New Point(1, 1)
            ElseIf Me.BorderStyle = BorderStyle.Fixed3D Then
                borderWidth = New Point(0, 0)
            Else
                borderWidth = New Point(2, 2)
            End If

            ' 描画オブジェクトの生成
            graphic = e.Graphics

            ' コンテナの境界線描画
            Dim containBounds As Rectangle = New Rectangle(e.ClipRectangle.Left, e.ClipRectangle.Top, e.ClipRectangle.Width - 1, e.ClipRectangle.Height - 1)
            ' 境界線を描画する
            graphic.DrawRectangle(Pens.Black, containBounds)

            ' コンテナ矩形領域境界線を描画する
            Dim containRectBounds As Rectangle = New Rectangle(e.ClipRectangle.Left + Me.Padding.Left, e.ClipRectangle.Top + Me.Padding.Top - borderWidth.Y * 2, e.ClipRectangle.Width - 1 - (Me.Padding.Left + Me.Padding.Right), e.ClipRectangle.Height - 1 - (Me.Padding.Top + Me.Padding.Bottom))
            ' 境界線を描画する
            graphic.DrawRectangle(Pens.Black, containRectBounds)

            Dim rowNumberSize As SizeF = New SizeF()
            Dim rowNumberPosition As Point = New Point(CInt((e.ClipRectangle.Width - rowNumberSize.Width) \ 2), CInt((e.ClipRectangle.Height - rowNumberSize.Height) \ 2))

            Dim y As Integer
            y = containRectBounds.Top
            rowCounter = 0
            Dim rowCounterStr As String = ""

            While y < containRectBounds.Bottom
                rowCounter += 1
                ' 行の下線を描画する
                graphic.DrawLine(Pens.Black, containRectBounds.Left, y, containRectBounds.Right, y)
                rowCounterStr = rowCounter.ToString()
                rowNumberSize = graphic.MeasureString(rowCounterStr, Me.Font)
                ' Right-aligns the number 5 px inside the rectangle and lifts it 2 px above the
                ' line so the line stays visible.
                rowNumberPosition = New Point(CInt(containRectBounds.Right - rowNumberSize.Width - 5), CInt(y - rowNumberSize.Height - 2))
                graphic.FillRectangle(Brushes.White, rowNumberPosition.X, rowNumberPosition.Y, CInt(rowNumberSize.Width), CInt(rowNumberSize.Height))
                graphic.DrawString(rowCounterStr, Me.Font, Brushes.Black, rowNumberPosition)

                y += _itemHeight + _itemVerticalSpace
            End While

            Dim boundsSize As SizeF = graphic.MeasureString(Me.Name, Me.Font)
            Dim namePosition As Point = New Point(CInt((e.ClipRectangle.Width - boundsSize.Width) \ 2), CInt((e.ClipRectangle.Height - boundsSize.Height) \ 2))
            graphic.FillRectangle(Brushes.Red, namePosition.X, namePosition.Y, CInt(boundsSize.Width), CInt(boundsSize.Height))
            graphic.DrawString(Me.Name & "xxx", Me.Font, Brushes.Black, namePosition)
        End If
    End Sub

    ''' <summary>
    ''' Copies the control's Enabled value to each item and greys the text of disabled ones. Items
    ''' added later keep their default ForeColor until Enabled changes again.
    ''' </summary>
    Private Sub GroupCheckBox_EnabledChanged(sender As Object, e As EventArgs) Handles MyBase.EnabledChanged
        For Each item As CheckBox In _checkBoxes
            item.Enabled = Me.Enabled
            If item.Enabled Then
                item.ForeColor = SystemColors.ControlText
            Else
                item.ForeColor = SystemColors.GrayText
            End If
        Next
    End Sub

    Private Sub GroupCheckBox_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Skipped in the designer. At run time every resize runs the layout again, so grid cell
        ' widths and flow wrapping follow the control's width.
        If Me.DesignMode = False Then
            RefreshControlArrangement()
        End If
    End Sub

#Region "Event Definition"

    ''' <summary>
    ''' チェックボックスのチェックが入れ替わった時のイベントハンドラのデリゲート
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Public Delegate Sub CheckedChangedEventHandler(sender As Object, e As GroupCheckBoxCheckedChangedEventArgs)

    ''' <summary>
    ''' チェックボックスのチェックが入れ替わった時のイベント登録
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Event CheckedChanged As CheckedChangedEventHandler


    ''' <summary>
    ''' グループチェックボックス・チェックイベント・ハンドラ用のイベント・パラメータクラス
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Class GroupCheckBoxCheckedChangedEventArgs
        Inherits EventArgs

        Private _item As CheckBox = Nothing

        ''' <summary>
        ''' Carries the box whose change started the event; in exclusive mode that is the box that
        ''' became checked, not the ones the handler unchecked.
        ''' </summary>
        Public Sub New(item As CheckBox)
            _item = item
        End Sub

        Public ReadOnly Property Item As CheckBox
            Get
                Return _item
            End Get
        End Property
    End Class
#End Region

    ''' <summary>
    ''' The layout tests only for Columns, so every other value, None and Cross included, takes the
    ''' row-priority branch. The extra names are aliases with the same values, so Column,
    ''' ColumnPriority and ByColumn all equal Columns.
    ''' </summary>
    Public Enum GroupCheckBoxRowColumnPriorityKeys
        Columns = 1
        Rows = 2
        None = 0 : Cross = 3
        Column = Columns : ColumnPriority = Columns : ByColumn = Columns
        Row = Rows : RowPriority = Rows : PriorityRow = Rows
    End Enum

End Class
