Imports Belsara.DialogObjects

Namespace ZALLALOR
''' <summary>
''' 選択した住戸に、階ごとに「階番号＋連番」の住戸番号を割り当てるダイアログ
''' </summary>
Public Class DiagramUnitNumberAssignmentDialog
    Inherits DialogBase

    ''' <summary>割り当て条件</summary>
    Public Class AssignmentCondition
        ''' <summary>各階の最初の連番</summary>
        Public StartNumber As Integer = 1
        ''' <summary>連番の桁数</summary>
        Public Digits As Integer = 2
    End Class

    Private _rooms As List(Of DiagramRoom) = Nothing

    ''' <summary>
    ''' A condition of Nothing leaves the start and digit controls at their designer defaults.
    ''' </summary>
    Sub New(ByVal root As Root, ByVal rooms As List(Of DiagramRoom), ByVal condition As AssignmentCondition)
        MyBase.New(root)
        InitializeComponent()
        _rooms = rooms
        If condition IsNot Nothing Then
            _startNumber.Value = condition.StartNumber
            _digits.Value = condition.Digits
        End If
    End Sub

    ''' <summary>
    ''' Reads both numeric controls. The OK handler uses this too, so callers get back exactly the
    ''' values the numbering used.
    ''' </summary>
    Public Function GetAssignmentCondition() As AssignmentCondition
        Dim condition As New AssignmentCondition
        condition.StartNumber = CInt(_startNumber.Value)
        condition.Digits = CInt(_digits.Value)
        Return condition
    End Function

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        Dim condition As AssignmentCondition = GetAssignmentCondition()
        ' 階ごとに、階の中のセルの並び順で連番を振る
        For Each floorRooms In _rooms.GroupBy(Function(room) room.Floor)
            ' Numbering restarts at StartNumber for each floor group.
            Dim number As Integer = condition.StartNumber
            ' Rooms are ordered by their drawing item's IndexOf within the floor. Example: floor
            ' "B1F" with Number 1, start 1 and 2 digits gives "B" & 1 & "01" = B101, then B102.
            For Each room As DiagramRoom In floorRooms.OrderBy(Function(r) r.DrawingItemOfFloor.IndexOf)
                ' 地下階（B1F など）の住戸は階の B を付ける（B101、B102）
                room.UnitNumber = If(floorRooms.Key.Text.StartsWith("B"), "B", "") & floorRooms.Key.Number & number.ToString("D" & condition.Digits)
                ' The "D" format pads but never truncates, so with 2 digits the number 100 stays
                ' "100" and the unit number gets longer.
                number += 1
            Next
        Next
    End Sub

End Class
End Namespace
