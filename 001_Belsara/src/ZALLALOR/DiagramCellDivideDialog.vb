' Lets the user choose how many cells to divide the selected rooms into, and rejects counts that
' would push a floor row past the column limit. GetRowDrawingItemCount counts, for each row, how
' many drawing items the selected rooms occupy. LoadDatas uses the largest count as the starting
' value and lower bound. CanCellDivide uses the same counts to check each row's resulting width,
' and the OK button sets the OK result only when that check passes.
Namespace ZALLALOR
Public Class DiagramCellDivideDialog

    Private _selectedRooms As DiagramRoom() = Nothing

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal selectedRooms As DiagramRoom())

        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeForm()

        _selectedRooms = selectedRooms

        'データ読み込み
        LoadDatas()

        '定義体参照の表示
        root.SetHelpTopic(Me, HelpTopicIDs.Diagram向き定義ファイル書式)

    End Sub

#End Region

    Public ReadOnly Property CellDivideCount As Integer
        Get
            Return Convert.ToInt32(_cellDivideCountNumericUpDown.Value)
        End Get
    End Property

    Protected Sub LoadDatas()
        Dim maxItemCount As Integer = Integer.MinValue
        Dim rowItemCountDic As Dictionary(Of DiagramDrawingRowItem, Integer) = GetRowDrawingItemCount(_selectedRooms)
        Dim itemCount As Integer
        For Each itemCount In rowItemCountDic.Values
            If itemCount > maxItemCount Then
                maxItemCount = itemCount
            End If
        Next
        ' The lower bound equals the most cells the selection already has in any one row, so a
        ' smaller count cannot be entered.
        _cellDivideCountNumericUpDown.Value = maxItemCount
        _cellDivideCountNumericUpDown.Minimum = _cellDivideCountNumericUpDown.Value
        _cellDivideCountNumericUpDown.Maximum = DiagramCreater.Constants.MaxColCountPerFloor - 1
    End Sub

    Public Shared Function CanCellDivide(ByVal rooms As DiagramRoom(), ByVal cellDivideCount As Integer) As Boolean
        Dim ret As Boolean = False
        ' An empty selection, or any disabled room, makes the result False.
        If rooms.Count <> 0 Then
            '一つでも範囲外の部屋があったらダメ
            ret = True
            For Each room As DiagramRoom In rooms
                If Not room.Enabled Then
                    ret = False
                    Exit For
                End If
            Next

            If ret Then
                Dim rowItemCountDic As Dictionary(Of DiagramDrawingRowItem, Integer) = GetRowDrawingItemCount(rooms)
                For Each drawingRow As KeyValuePair(Of DiagramDrawingRowItem, Integer) In rowItemCountDic
                    ' The selected rooms' current items in a row are replaced by cellDivideCount
                    ' new ones. A row of 8 items, 2 of them selected, divided into 5 needs 8 - 2 +
                    ' 5 = 11 columns, and that total must not exceed MaxColCountPerFloor.
                    If drawingRow.Key.DrawingItems.Count - drawingRow.Value + cellDivideCount > DiagramCreater.Constants.MaxColCountPerFloor Then
                        ret = False
                        Exit For
                    End If
                Next
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' 各行ごとの部屋セル数を返します
    ''' </summary>
    Protected Shared Function GetRowDrawingItemCount(ByVal rooms As IEnumerable(Of DiagramRoom)) As Dictionary(Of DiagramDrawingRowItem, Integer)
        Dim ret As New Dictionary(Of DiagramDrawingRowItem, Integer)

        Dim room As DiagramRoom
        Dim drawingItem As DiagramDrawingItem
        ' A room with drawing items in several rows adds to each of those rows' counts.
        For Each room In rooms
            For Each drawingItem In room.DrawingItems
                If ret.ContainsKey(drawingItem.RowItem) Then
                    ret(drawingItem.RowItem) += 1
                Else
                    ret.Add(drawingItem.RowItem, 1)
                End If
            Next
        Next

        Return ret
    End Function

    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        If CanCellDivide(_selectedRooms, CellDivideCount) Then
            ' Setting DialogResult closes the form. On failure the form stays open with a warning,
            ' so the user can lower the value.
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            '処理終了
            MessageBox.Show("列数の最大を超えますので分割できません。", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub _cellDivideCountNumericUpDown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cellDivideCountNumericUpDown.Enter
        Dim numericUpDown As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Selecting the whole displayed value on entry lets typing replace it instead of appending
        ' to it.
        numericUpDown.Select(0, numericUpDown.Value.ToString.Length)
    End Sub
End Class
End Namespace
