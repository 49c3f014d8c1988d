Imports System.IO
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects

' 住戸のページ：グループの登録、住戸ごとの性能表示項目の選択、グループ分類図の表示を起動と同じ Root とメインウィンドウで行う
Public Class UnitGroupTests

    ' 開いたダイアログを、ユーザと同じく OK で閉じる（住戸ごとの項目選択では 10-1 防犯を全住戸で外す）
    Private Shared Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        ' The open forms are copied first, because answering a dialog closes it and would change
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' GroupConfirmDialog is closed through DialogResult. The other dialogs are closed by
            ' clicking their own OK button, so their OK click handling runs.
            If TypeOf f Is GroupConfirmDialog Then f.DialogResult = DialogResult.OK
            If TypeOf f Is DiagramBuildFloorsDialog Then CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
            ' The Visible check limits this to a selection dialog that is actually on screen.
            If TypeOf f Is UnitEvaluationItemSelectDialog AndAlso f.Visible Then
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(f.Controls.Find("_dataSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                ' The loop starts at row 1, so row 0 is left as is. Every row after it gets False
                ' in column 21 before OK is clicked.
                For row As Integer = 1 To sheet.MaxRows - 1
                    sheet.Item(21, row).Value = False
                Next
                CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
            End If
            ' 変更内容の保存の確認には「はい」、変更理由には「設計変更」で答える
            If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
            ' The reason dialog is answered with the second radio button, which per the comment
            ' above is 設計変更. The test below reads that same value back as
            ' GroupModifyReasonKeys.設計変更.
            If TypeOf f Is GroupModifyReasonDialog AndAlso f.Visible Then
                CType(f.Controls.Find("_modifyReasonRadioButton2", True)(0), RadioButton).Checked = True
                CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
            End If
        Next
    End Sub

    ' 新規の物件を作り、住戸のページをそのコマンドで開く（units では最大化した画面の大きさで、先に住戸構成図に１階の 101, 102 を作る。
    ' prepare は開く前に物件に入れる）
    Private Shared Function OpenUnitPage(ByVal window As MainWindow, ByVal root As Root, ByVal key As WorkPageKeys, Optional ByVal units As Boolean = False, Optional ByVal prepare As Action = Nothing) As UnitWorkPageFormBase
        window.Show()
        window.OpenDocument("", True)
        If units Then
            window.Size = New Size(1600, 1380)
            ' 火災2_1 is marked selected before the units are built, so the fire alarm page used
            ' with units has that item chosen.
            root.ActiveDocument.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_1).Selected = True
            AddFirstFloorUnits(root)
        End If
        ' prepare runs after the new document exists but before the page command. Whatever it puts
        ' in is already in the project when the page loads.
        If prepare IsNot Nothing Then prepare()
        root.Commands.GetCommandFromWorkPageKey(key).Click()
        ' 表示した分類図のウィンドウの通知を、ユーザの操作の前と同じく処理しておく
        Application.DoEvents()
        ' The cast throws InvalidCastException if the key opens a page that is not a
        ' UnitWorkPageFormBase.
        Return CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)
    End Function

    ' 開いた物件の住戸構成図に１階の住戸 101, 102 を作り（階の作成は OK で閉じる）、メインメニューへ戻る
    Friend Shared Sub AddFirstFloorUnits(ByVal root As Root)
        ' The floor count, unit count and structure are set before the diagram page opens. Its
        ' click shows DiagramBuildFloorsDialog, so callers need the AnswerDialogs timer running to
        ' close it.
        With root.ActiveDocument.ApplicationBuilding
            .SetValue(DocumentApplicationBuildingKeys.地上, "1")
            .SetValue(DocumentApplicationBuildingKeys.評価対象戸数, "2")
            .SetValue(DocumentApplicationBuildingKeys.構造, "1")
        End With
        root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
        ' Example: the room at index 0 gets 101 and the room at index 1 gets 102. ToValidUnits
        ' limits the numbering to valid unit rooms.
        For Each room As DiagramRoom In root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits()
            room.UnitNumber = CStr(101 + room.IndexOf)
        Next
        ' Going back to the main menu leaves the diagram page, so the caller's next page command
        ' opens a fresh page.
        root.ActiveDocument.WorkPages.ReturnMainMenu()
    End Sub

    ' 受付番号のある新規の物件に住戸 101, 102 と、更新対策（住戸）の設計内容を一つずつ（階高 2900 と 3000、上階床厚 200 と 250）入れ、
    ' 更新対策を開く（グループがまだなければ「新しい設計内容の登録」で、二つのグループができる）
    Private Shared Function OpenRenewalWithTwoGroups(ByVal window As MainWindow, ByVal root As Root) As UnitWorkPageFormBase
        Return OpenUnitPage(window, root, WorkPageKeys.住戸_更新対策, prepare:=Sub()
            root.ActiveDocument.Properties.ReceiptNumber = "R-0001"
            Dim doc As DocumentUnitRenewal = root.ActiveDocument.UnitRenewal
            ' The content count is set to 2 to match the two rows written in the loop.
            doc.SetValue(DocumentUnitRenewalKeys.設計内容数, "2")
            For i As Integer = 0 To 1
                Dim room As DiagramRoom = root.ActiveDocument.DiagramRoot.Rooms.Add()
                room.UnitNumber = CStr(101 + i)
                ' Each design content row i is tied to its room by storing the room's key as text.
                doc.SetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key), room.Key.ToString)
                doc.SetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.層数), "1")
                ' 階高は層ごとの 設計内容数 のキーに入る
                doc.SetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.設計内容数), CStr(2900 + 100 * i))
                doc.SetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階床厚), CStr(200 + 50 * i))
            Next
        End Sub)
    End Function

    Private Shared Function MenuItem(ByVal window As MainWindow, ByVal name As String) As ToolStripItem
        ' Only MenuStrips that are direct children of the window are searched, and only one
        ' drop-down level below each top item. An unknown name returns Nothing, and the caller's
        ' PerformClick then throws NullReferenceException.
        For Each strip As MenuStrip In window.Controls.OfType(Of MenuStrip)()
            For Each top As ToolStripMenuItem In strip.Items
                For Each item As ToolStripItem In top.DropDownItems
                    If item.Name = name Then Return item
                Next
            Next
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub TwoGroupsRegisteredAndAssignedOnAUnitPageAreReadBackAfterSaveAndOpen()
        ' A GUID file name in the temp folder keeps separate runs from sharing a file. The file is
        ' deleted after the window is disposed.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        ' The timer shares the Using with the window, so both are disposed together at the end,
        ' even if an assert fails.
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf AnswerDialogs
            timer.Start()
            ' Passing True resizes the window, selects 2-1 and builds units 101 and 102 before the
            ' fire alarm page opens.
            Dim form As UnitWorkPageFormBase = OpenUnitPage(window, root, WorkPageKeys.住戸_火災_感知警報_自住戸, True)
            Dim rank As Belsara.UserControlObjects.GroupCheckBox = CType(form.Controls.Find("_rankGroupCheckBox", True)(0), Belsara.UserControlObjects.GroupCheckBox)
            ' 等級のボックスはどれも、その名前を縮めず（…にせず）に示せる幅がある（Mono では AutoSize のボックスだけがその幅を PreferredSize で示す）
            For Each item As CheckBox In rank.Items
                ' An AutoSize probe with the same font and text reports, through PreferredSize,
                ' the width the label needs. The failure message prints the item text and both
                ' widths.
                Using probe As New CheckBox With {.AutoSize = True, .Font = item.Font, .Text = item.Text}
                    Assert.True(item.Width >= probe.PreferredSize.Width, item.Text & " " & item.Width & " < " & probe.PreferredSize.Width)
                End Using
            Next
            ' ページを開いた時の「新しい設計内容の登録」のまま、等級４と等級３の設計内容を登録する
            For i As Integer = 0 To 1
                ' Items(0) and Items(1) give the two registered groups, whose 等級 values are later
                ' read back as "4" and "3" in that order.
                rank.Items(i).Checked = True
                GetType(UnitWorkPageFormBase).GetMethod("RegistButtonClickEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {form, EventArgs.Empty})
            Next
            ' 「設計内容の確認・変更」ではグループの並べ替えのボタンが出て、「新しい設計内容の登録」に戻ると隠れる
            Dim strip As ToolStrip = CType(form.ContainerForm.Controls.Find("_mainToolStrip", True)(0), ToolStrip)
            ' The sort button belongs to the group diagram form's toolbar, not to the page's main
            ' toolbar.
            Dim sort As ToolStripItem = CType(form.ContainerForm.GroupDiagramForm.Controls.Find("_groupingToolStrip", True)(0), ToolStrip).Items("_sortGroupToolStripButton")
            strip.Items("_modifyPlanningToolStripButton").PerformClick()
            ' Available is checked rather than Visible, because ToolStripItem.Visible is also
            ' false when the strip itself is not shown.
            Assert.True(sort.Available)
            strip.Items("_addPlanningToolStripButton").PerformClick()
            Assert.False(sort.Available)
            ' 分類図を隠して（ページが広がる）から「グループ割り当ての変更」にする。割り当てのボタンはページの中、「グループ割当を解除」の並びに出る
            strip.Items("_showGroupDiagramButton").PerformClick()
            strip.Items("_groupingToolStripButton").PerformClick()
            ' DoEvents lets the page finish its layout after hiding the diagram, so the bounds
            ' compared below are final.
            Application.DoEvents()
            Dim setGroup As Button = form.Controls.OfType(Of Button)().First(Function(b) b.Text = "選択したグループを住戸に割り当てる")
            Dim remove As Button = form.Controls.OfType(Of Button)().First(Function(b) b.Text = "グループ割当を解除...")
            ' The assign button must sit wholly inside the page's client area and on the same row
            ' as the remove button. On failure, the message prints its bounds and the page size.
            Assert.True(setGroup.Visible AndAlso form.ClientRectangle.Contains(setGroup.Bounds) AndAlso setGroup.Top = remove.Top, setGroup.Bounds.ToString() & " " & form.ClientSize.ToString())
            ' グループ２を選び、101 を選んで割り当てる
            form.Controls.OfType(Of ComboBox)().Single().SelectedIndex = 1
            ' The first valid unit is the room numbered 101 by AddFirstFloorUnits. Selecting its
            ' first drawing item in the diagram stands for clicking that unit.
            form.ContainerForm.GroupDiagramForm.DiagramDrawingEditer.SelectItem(root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits()(0).DrawingItems(0))
            setGroup.PerformClick()
            root.ActiveDocument.FilePath = path
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            root.Commands.Close.Click()
            ' OpenDocument returns True on success. Everything asserted next is read from the
            ' saved file, not from the closed project.
            Assert.True(window.OpenDocument(path, False))
            ' Example: the first group holds 等級 "4" and no units, giving ""; the second holds "3"
            ' and unit 101. Unit numbers of a group are joined with commas.
            Assert.Equal(New String() {"4", "3"}, root.ActiveDocument.UnitFireSensorAlarm.Groups.Cast(Of Group)().Select(Function(g) g.DataDictionary(CInt(DocumentUnitFireAlarmKeys.等級))).ToArray())
            Assert.Equal(New String() {"", "101"}, root.ActiveDocument.UnitFireSensorAlarm.Groups.Cast(Of Group)().Select(Function(g) String.Join(",", g.UnitList.Cast(Of DiagramRoom)().Select(Function(r) r.UnitNumber))).ToArray())
            root.Commands.Close.Click()
        End Using
        File.Delete(path)
    End Sub

    ' 更新対策（住戸）の「設計内容の確認・変更」で、グループ１の階高をコピーしてグループ２の階高に貼り付け、変更内容を保存すると、グループ２が変更理由を得る
    <Fact>
    Public Sub RenewalGroupWithAPastedChangeGetsTheReason()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf AnswerDialogs
            timer.Start()
            Dim form As UnitWorkPageFormBase = OpenRenewalWithTwoGroups(window, root)
            ' The change mode is set directly on the container form before any cell is touched,
            ' because the copy and paste below are meant to change existing content.
            form.ContainerForm.EditMode = EditModeKeys.設計内容の変更
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(form.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            ' 利用者と同じく、セルをクリックして 編集 > コピー、貼り付け
            For Each row As Integer In {0, 1}
                ' Column 5 holds the floor height. Pasting row 0's 2900 over row 1's 3000 is the
                ' change that must earn a reason.
                Dim r As Rectangle = sheet.PositionToRectangle(New GrapeCity.Win.ElTabelleSheet.Position(5, row))
                ' OnMouseDown is raised by reflection at a point two pixels inside the cell, so
                ' the click lands in the cell and not on its border. This makes that cell the
                ' target of the Copy or Paste command that follows.
                GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sheet, New Object() {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
                If row = 0 Then root.Commands.Copy.Click() Else root.Commands.Paste.Click()
            Next
            Assert.Equal("2900", sheet(5, 1).Text)
            ' Saving brings up the confirmation and the reason dialog, which AnswerDialogs answers
            ' with Yes and 設計変更.
            form.Controls.OfType(Of Button)().First(Function(b) b.Text = "変更内容を保存...").PerformClick()
            ' 保存の後の通知を、次の操作の前と同じく処理しておく（残すと次のテストの操作にずれ込む）
            Application.DoEvents()
            ' Only the second group changed, so it alone must hold exactly one reason. Single
            ' throws if it has none or more than one.
            Assert.Equal(GroupModifyReasonKeys.設計変更, root.ActiveDocument.UnitRenewal.Groups.ItemAt(1).ModifyReasons.Cast(Of GroupModifyReason)().Single().ModifyReason)
        End Using
    End Sub

    ' 更新対策（住戸）のグループに変更理由のある物件を開き直し、更新対策を開いて（「設計内容の確認・変更」から始まる）保存しても、その理由が残る
    <Fact>
    Public Sub RenewalGroupKeepsItsReasonWhenThePageIsOpenedAgain()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            OpenRenewalWithTwoGroups(window, root)
            ' The reason is put on the first group directly in the document, without using the
            ' page, and then saved to the file.
            root.ActiveDocument.UnitRenewal.Groups.ItemAt(0).ModifyReasons.Add().ModifyReason = GroupModifyReasonKeys.設計変更
            root.ActiveDocument.FilePath = path
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            root.Commands.Close.Click()
            Assert.True(window.OpenDocument(path, False))
            ' 開き直した物件で初めて開く更新対策（ページの読み込みより先に「設計内容の確認・変更」のモードが来る）
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_更新対策).Click()
            Application.DoEvents()
            root.Commands.Save.Click()
            ' A count of exactly 1 shows that reopening the page and saving neither dropped nor
            ' duplicated the stored reason.
            Assert.Equal(1, root.ActiveDocument.UnitRenewal.Groups.ItemAt(0).ModifyReasons.Count)
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub EvaluationItemSelectionFromTheToolsMenuShowsOnTheMenuPanel()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf AnswerDialogs
            timer.Start()
            window.Show()
            window.OpenDocument("", True)
            ' 申請書（階数・戸数・構造と 5-1、10-1 の選択）を入れ、住戸構成図で１階５戸を作ってメインメニューへ戻る
            With root.ActiveDocument.ApplicationBuilding
                .SetValue(DocumentApplicationBuildingKeys.地上, "1")
                .SetValue(DocumentApplicationBuildingKeys.評価対象戸数, "5")
                .SetValue(DocumentApplicationBuildingKeys.構造, "1")
            End With
            ' Items 5-1 and 10-1 are selected so that the units built next have security chosen.
            ' That is what enables the security button on the menu.
            root.ActiveDocument.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).Selected = True
            root.ActiveDocument.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.防犯10_1).Selected = True
            ' Opening the diagram page builds the five units. Its floor dialog is closed by the
            ' running timer.
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            root.ActiveDocument.WorkPages.ReturnMainMenu()
            Dim security As Button = CType(window.Controls.Find("_menuUnitSecurityButton", True)(0), Button)
            ' The button is confirmed enabled before the menu is used, so the later change can
            ' only come from the selection dialog.
            Assert.True(security.Enabled)
            ' The dialog this opens is answered by AnswerDialogs, which clears column 21 for the
            ' units before OK.
            MenuItem(window, "_unitEvaluateItemSelectToolStripMenuItem").PerformClick()
            ' 防犯を選ぶ住戸がなくなったので、メニューの防犯のボタンは使えなくなる
            Assert.False(security.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GroupDiagramOpensFromTheViewMenuOnAUnitPage()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf AnswerDialogs
            timer.Start()
            Dim form As UnitWorkPageFormBase = OpenUnitPage(window, root, WorkPageKeys.住戸_防犯)
            ' The page is open before the view menu is used, so the diagram opens on a unit page,
            ' as the test name states.
            MenuItem(window, "_groupMenuItem").PerformClick()
            Assert.True(form.ContainerForm.GroupDiagramForm.Visible)
        End Using
    End Sub

End Class
