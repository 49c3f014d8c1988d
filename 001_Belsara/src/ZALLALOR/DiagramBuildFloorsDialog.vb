' Collects above-ground and underground floor counts, columns per floor and a floor-name suffix,
' and pre-fills them from the caller's values, clamping both floor counts into their controls'
' ranges. The OK click first commits any digits still being typed. It then checks the floor total
' against the limit given at construction. The dialog returns OK only when the total fits;
' otherwise a warning is shown and the dialog stays open. Callers read the results through the
' read-only properties, and the suffix is remembered in a shared field for the next dialog.
Option Strict On
Namespace ZALLALOR
Public Class DiagramBuildFloorsDialog

    ''' <summary>
    ''' Shared, so the last accepted suffix carries over to every later dialog in the same process;
    ''' it starts as "F".
    ''' </summary>
    Private Shared _floorNameAddText As String = "F"
    ''' <summary>
    ''' Upper limit for ground plus underground floors. It stays 0 when the parameterless
    ''' constructor is used, so any positive total then fails CanBuildFloors.
    ''' </summary>
    Private _maxFloorCount As Integer = 0

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public Sub New(ByVal root As Root, _
                    ByVal groundFloorCount As Integer, _
                    ByVal undergroundFloorCount As Integer, _
                    ByVal colCountPerFloor As Integer, _
                    ByVal maxFloorCount As Integer)
        MyBase.New(root)
        InitializeComponent()
        InitializeForm()
        ' Clamped first because assigning a NumericUpDown.Value outside Minimum..Maximum throws;
        ' for example, if Maximum were 99, a request for 120 becomes 99.
        If CType(groundFloorCount, Decimal) < Me._groundFloorCountNumericUpDown.Minimum Then
            groundFloorCount = CInt(Me._groundFloorCountNumericUpDown.Minimum)
        ElseIf CType(groundFloorCount, Decimal) > Me._groundFloorCountNumericUpDown.Maximum Then
            groundFloorCount = CInt(Me._groundFloorCountNumericUpDown.Maximum)
        End If
        Me._groundFloorCountNumericUpDown.Value = groundFloorCount
        If CType(undergroundFloorCount, Decimal) < Me._undergroundFloorCountNumericUpDown.Minimum Then
            undergroundFloorCount = CInt(Me._undergroundFloorCountNumericUpDown.Minimum)
        ElseIf CType(undergroundFloorCount, Decimal) > Me._undergroundFloorCountNumericUpDown.Maximum Then
            undergroundFloorCount = CInt(Me._undergroundFloorCountNumericUpDown.Maximum)
        End If
        Me._undergroundFloorCountNumericUpDown.Value = undergroundFloorCount
        Me._colCountPerFloorNumericUpDown.Value = colCountPerFloor
        '作成できる最大階数を取得
        Me._maxFloorCount = maxFloorCount
        ' Pre-fills the suffix accepted by the previous OK.
        Me._floorNameAddTextBox.Text = _floorNameAddText

        root.SetHelpTopic(Me, HelpTopicIDs.階の作成)
    End Sub

    ''' <summary>
    ''' These properties read the live control values, so they reflect the user's choice once the
    ''' dialog has returned OK.
    ''' </summary>
    Public ReadOnly Property GroundFloorCount() As Integer
        Get
            Return CInt(Me._groundFloorCountNumericUpDown.Value)
        End Get
    End Property

    Public ReadOnly Property UndergroundFloorCount() As Integer
        Get
            Return CInt(Me._undergroundFloorCountNumericUpDown.Value)
        End Get
    End Property
    Public ReadOnly Property ColCountPerFloor() As Integer
        Get
            Return CInt(Me._colCountPerFloorNumericUpDown.Value)
        End Get
    End Property
    Public ReadOnly Property FloorNameAddText() As String
        Get
            Return Me._floorNameAddTextBox.Text
        End Get
    End Property
    Public Function CanBuildFloors() As Boolean
        '指定された階数にて作成できるかどうか
        If Me.GroundFloorCount + Me.UndergroundFloorCount > Me._maxFloorCount Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The suffix is saved only on success, so a rejected attempt does not change the default for
    ''' the next dialog. Setting DialogResult closes a modal form, so a failed check keeps the
    ''' dialog open for correction.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        ' 打たれた階数を Value に取り込ませる
        For Each box As NumericUpDown In New NumericUpDown() {Me._groundFloorCountNumericUpDown, Me._undergroundFloorCountNumericUpDown, Me._colCountPerFloorNumericUpDown}
            box.TakeTypedText()
        Next
        '最大階数の確認
        If Me.CanBuildFloors() Then
            '値を保存
            _floorNameAddText = Me.FloorNameAddText
            '階を作成する
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            'メッセージを表示
            MessageBox.Show("階数の最大 " & Me._maxFloorCount.ToString & " を超えますので作成できません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub numericUpDown_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _colCountPerFloorNumericUpDown.Enter, _undergroundFloorCountNumericUpDown.Enter, _groundFloorCountNumericUpDown.Enter
        '全選択
        With CType(sender, NumericUpDown)
            ' Selects the whole displayed number so that typing replaces it; for a value of 12,
            ' the selection covers 2 characters.
            .Select(0, .Value.ToString.Length)
        End With
    End Sub
End Class
End Namespace
