Imports Belsara.ElTabelle
Imports Belsara.Utilitys
Imports GrapeCity.Win.ElTabelleSheet
Imports Xunit

''' <summary>
''' グリッド編集: EditManager でシートのセルを切り取り・コピー・貼り付け・行挿入貼り付け・クリアする。
''' EditManager のアクティブコントロールとクリップボードは共有なので、1 クラスで順に実行する。
''' </summary>
Public Class ElTabelleEditManagerTests
    ''' <summary>
    ''' Fills column 0 and 1 of rows 0 and 1 with a, b, c, d, then makes the sheet the manager's
    ''' active control. The manager acts only on that control.
    ''' </summary>
    Private Shared Function NewSheet(ByVal manager As EditManager) As Sheet
        Dim s As New Sheet(4, 6)
        s(0, 0).Text = "a" : s(1, 0).Text = "b"
        s(0, 1).Text = "c" : s(1, 1).Text = "d"
        manager.SetActiveControl(s)
        Return s
    End Function

    <Fact>
    Public Sub CopyBlockAndPasteElsewhere()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            s.UIReSelection(New Range(0, 0, 1, 1))
            Assert.True(em.Copy(AppClipboardWorkTypes.Copy))
            s.ActivePosition = New Position(2, 3)
            Assert.True(em.Paste(False))
            ' Example: the block anchored at (0,0) is pasted at the active position (2,3), so a
            ' lands at (2,3), b at (3,3), c at (2,4) and d at (3,4).
            Assert.Equal({"a", "b", "c", "d"}, {s(2, 3).Text, s(3, 3).Text, s(2, 4).Text, s(3, 4).Text})
            ' Copy must leave the source block unchanged.
            Assert.Equal("a", s(0, 0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub RowsOfMultiLineCellsPasteBack()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            ' Each cell holds a line feed. Pasting must restore it inside one cell, not split it
            ' into extra rows.
            s(0, 0).Text = "x" & vbLf & "y" : s(0, 1).Text = "p" & vbLf & "q"
            s.UIReSelection(New Range(0, 0, 0, 1))
            Assert.True(em.Copy(AppClipboardWorkTypes.Copy))
            s.ActivePosition = New Position(2, 3)
            Assert.True(em.Paste(False))
            Assert.Equal({s(0, 0).Text, s(0, 1).Text}, {s(2, 3).Text, s(2, 4).Text})
        End Using
    End Sub

    <Fact>
    Public Sub CutEmptiesTheBlockThatPasteThenFills()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            s.UIReSelection(New Range(0, 0, 1, 0))
            Assert.True(em.Cut())
            ' Cut must empty both source cells at once, before any paste happens.
            Assert.Equal("", s(0, 0).Text & s(1, 0).Text)
            s.ActivePosition = New Position(0, 5)
            Assert.True(em.Paste(False))
            Assert.Equal({"a", "b"}, {s(0, 5).Text, s(1, 5).Text})
        End Using
    End Sub

    <Fact>
    Public Sub InsertRowPasteInsertsTheCopiedRow()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            ' The row events carry data for column 0 through e.Datas: Copying saves the copied
            ' row's text, and Pasted writes it into the inserted row.
            AddHandler em.SheetRowCopying, Sub(sender, e) e.Datas(0) = s(0, e.Rows(0)).Text
            AddHandler em.SheetRowPasted, Sub(sender, e) s(0, e.Rows(0)).Text = CStr(e.Datas(0))
            s.UIReSelection(New Range(0, 1, 3, 1, RangeStyle.Row))
            Assert.True(em.Copy(AppClipboardWorkTypes.Copy))
            s.UIReSelection(New Range(0, 0, 3, 0, RangeStyle.Row))
            ' Paste(True) inserts at the selected row 0. The copied row c goes there, and the old
            ' rows a and c move down to rows 1 and 2.
            Assert.True(em.Paste(True))
            Assert.Equal({"c", "a", "c"}, {s(0, 0).Text, s(0, 1).Text, s(0, 2).Text})
            Assert.Equal(6, s.MaxRows)
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesEditableCellsOnly()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            ' A locked cell is not editable, so Clear must leave its d in place while emptying the
            ' others.
            s(1, 1).Lock = True
            Assert.True(em.SelectAll())
            em.Clear()
            Assert.Equal("", s(0, 0).Text & s(1, 0).Text & s(0, 1).Text)
            Assert.Equal("d", s(1, 1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub NothingSelected()
        Using em As New EditManager()
            Dim s = NewSheet(em)
            ' 選択範囲が無ければアクティブセルが対象。
            s.UIClearAllSelection()
            s.ActivePosition = New Position(1, 0)
            Assert.True(em.Copy(AppClipboardWorkTypes.Copy))
            ' The copied single cell comes back as its text followed by a line break.
            Assert.Equal("b" & Environment.NewLine, AppClipboard.GetText())
            ' アクティブなシートが無ければ何もしない。
            em.SetActiveControl(Nothing)
            Assert.False(em.Cut())
            Assert.False(em.Paste(False))
            em.Clear()
            ' ClearEnabled is Shared, and it reports False once no sheet is active.
            Assert.False(EditManager.ClearEnabled)
            Assert.Equal("b", s(1, 0).Text)
        End Using
    End Sub
End Class
