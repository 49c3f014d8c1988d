Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects

' 住戸のページをユーザと同じく入力する：光・視環境の室名の欄に打った最初の文字が、そのまま値になる
Public Class UnitPassTests

    ' 新規の物件を作り、タイプ A の住戸を一つ置く
    Private Shared Sub NewProjectWithAUnit(ByVal window As MainWindow, ByVal root As Root)
        ' Show and an empty path with True start a new project, as in the other test files.
        window.Show()
        window.OpenDocument("", True)
        ' One room with plan type A gives unit pages a type to list. The tests below choose it
        ' with SelectedIndex 0.
        root.ActiveDocument.DiagramRoot.Rooms.Add().PlanTypeName = "A"
    End Sub

    <Fact>
    Public Sub TypedRoomNameKeepsItsFirstCharacter()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewProjectWithAUnit(window, root)
            ' The mode is set before the page command, so the page opens with it already in
            ' effect.
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            Application.DoEvents()
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            ' Index 0 chooses type A, the only type in this project, so the sheet rows belong to
            ' that type.
            CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_typeComboBox", True)(0), ComboBox).SelectedIndex = 0
            ' 室名の欄で L を打ち、Enter で確定する
            sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(0, 0)
            ' KeyPress with L comes first and starts editing with that character; Return then
            ' commits the edit. The assert shows the first typed character was not dropped when
            ' editing began.
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyPressEventArgs("L"c)})
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Return)})
            Assert.Equal("L", sheet.Item(0, 0).Text)
        End Using
    End Sub

    ' 光・視環境のページ左の「低減値の設定」で入れた初期値が、物件の光・視環境に入る
    <Fact>
    Public Sub DecreaseValueIsSetFromThePageToolbar()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            ' The decrease dialog gets 3 and OK. Any other modal form that appears while the
            ' command runs is answered Yes.
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is Belsara.DialogObjects.InputDecreaseValueDialog Then
                                               CType(f.Controls.Find("_decreaseValueNumericUpDown", True)(0), NumericUpDown).Value = 3
                                               f.DialogResult = DialogResult.OK
                                           ElseIf f.Modal Then
                                               f.DialogResult = DialogResult.Yes
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            window.Show()
            window.OpenDocument("", True)
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            ' The page toolbar belongs to the container form around the page, so it is searched
            ' there and not on the page itself.
            Dim strip As ToolStrip = CType(CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ContainerForm.Controls.Find("_workPagesToolStrip", True)(0), ToolStrip)
            ' The button is found by its text; First throws if no item has that text.
            strip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "低減値の設定").PerformClick()
            ' The value entered in the dialog is read from the document, not from the page, so the
            ' assert proves it was stored.
            Assert.Equal(3, CInt(root.ActiveDocument.UnitLightEnvironment.DefaultDecreaseValue))
        End Using
    End Sub

    ' 住戸のページ左上の評価項目の欄：選んだ項目名が欄に描かれ、一覧の行に項目名が収まり、選んだ項目のページに切り替わる
    <Fact>
    Public Sub AssessItemComboShowsItsNamesAndSwitchesItems()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewProjectWithAUnit(window, root)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_音_重量床).Click()
            Application.DoEvents()
            Dim strip As ToolStrip = CType(CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ContainerForm.Controls.Find("_workPagesToolStrip", True)(0), ToolStrip)
            Dim combo As ToolStripComboBox = strip.Items.OfType(Of ToolStripComboBox)().First()
            ' The combo is drawn into a bitmap of its own size, so pixels can be counted without
            ' reading the screen.
            Using bmp As New Bitmap(combo.ComboBox.Width, combo.ComboBox.Height)
                combo.ComboBox.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                Dim dark As Integer = 0
                ' The two-pixel margins and the right-hand 23 pixels, where the drop-down arrow is
                ' drawn, are skipped. Only text in the edit area can make a pixel dark.
                For x As Integer = 2 To bmp.Width - 24
                    For y As Integer = 2 To bmp.Height - 3
                        ' A pixel darker than brightness 0.4 counts as drawn text. A blank field
                        ' gives zero, and the assert below fails with the combo's text.
                        If bmp.GetPixel(x, y).GetBrightness() < 0.4 Then dark += 1
                    Next
                Next
                Assert.True(dark > 0, "評価項目の欄に " & combo.Text & " が描かれていない")
            End Using
            For Each item As Object In combo.Items
                ' Each name's measured height in the combo's font must not exceed ItemHeight, or
                ' the list row would cut it off.
                Assert.True(TextRenderer.MeasureText(item.ToString(), combo.Font).Height <= combo.ComboBox.ItemHeight, item.ToString() & " が一覧の行に収まらない")
            Next
            ' Selecting the item named 温熱環境 must switch the active page to that item's first page,
            ' 住戸_温熱環境_断熱性能.
            combo.SelectedItem = combo.Items.Cast(Of Object)().First(Function(i) i.ToString() = "温熱環境")
            Assert.Equal(WorkPageKeys.住戸_温熱環境_断熱性能, root.ActiveWorkPage.Key)
        End Using
    End Sub

    ' 8-1 重量床：グループの並べ替えの OK の直後に、分類図の一覧が並べ替えた順の番号を示す
    <Fact>
    Public Sub HeavyFloorGroupListFollowsASortAtOnce()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is GroupConfirmDialog Then f.DialogResult = DialogResult.OK
                                           ' In the sort dialog, the second row is selected before
                                           ' Move Up, so it becomes first. OK then applies the new
                                           ' order.
                                           If TypeOf f Is Belsara.DialogObjects.GroupSortDialog AndAlso f.Visible Then
                                               ' 2 番目のグループを上へ移動して OK
                                               CType(f.Controls.Find("_groupListView", True)(0), ListView).Items(1).Selected = True
                                               CType(f.Controls.Find("_moveUpButton", True)(0), Button).PerformClick()
                                               CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            NewProjectWithAUnit(window, root)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_音_重量床).Click()
            Application.DoEvents()
            ' 下階界床該当なしだけが違う二つの設計内容を登録する
            For Each lowerNotApplicable As Boolean In New Boolean() {True, False}
                Dim form As UnitWorkPageFormBase = CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)
                CType(form.Controls.Find("_typeComboBox", True)(0), ComboBox).SelectedIndex = 0
                CType(form.Controls.Find("_standardCheckBox1", True)(0), CheckBox).Checked = True
                CType(form.Controls.Find("_upperNotApplicableCheckBox", True)(0), CheckBox).Checked = True
                CType(form.Controls.Find("_lowerNotApplicableCheckBox", True)(0), CheckBox).Checked = lowerNotApplicable
                GetType(UnitWorkPageFormBase).GetMethod("RegistButtonClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, EventArgs.Empty})
            Next
            ' The last group is the one registered second. The sort in the dialog moves it to the
            ' top.
            Dim second As Group = root.ActiveDocument.UnitSoundHeavyFloor.Groups.Cast(Of Group)().Last()
            ' 8-2 から開き直した 8-1（設計内容の確認・変更）で、分類図のグループの並べ替えを押す
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_音_軽量床).Click()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_音_重量床).Click()
            Dim diagram As GroupDiagramForm = CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ContainerForm.GroupDiagramForm
            ' Items(0) of the grouping toolbar is the sort button. Its dialog is answered by the
            ' timer before PerformClick returns.
            CType(diagram.Controls.Find("_groupingToolStrip", True)(0), ToolStrip).Items(0).PerformClick()
            Dim list As ListView = CType(diagram.Controls.Find("_groupListView", True)(0), ListView)
            ' The first list row must show number 1, and its Tag must be the same object as the
            ' group registered second. That shows the list was rebuilt in the sorted order right
            ' after OK.
            Assert.Equal("1", list.Items(0).Text)
            Assert.Same(second, list.Items(0).Tag)
        End Using
    End Sub

End Class
