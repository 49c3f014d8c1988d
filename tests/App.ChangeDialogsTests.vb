Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DialogObjects
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

' 評価済みの物件から変更設計を始め、一部住戸のまま、または変更の概要で全住戸にした物件の変更表示事項の選択と、住戸番号、交付番号の入力
Public Class ChangeDialogsTests

    ''' <summary>
    ''' Calls a named handler by reflection with the target as sender; the timer ticks inside any
    ''' modal loop the handler opens, so each dialog gets answered.
    ''' </summary>
    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String)
        ' 開いたメッセージボックスには「はい」、変更申請の開始には OK と答える
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToArray takes a snapshot because setting DialogResult
                                       ' closes the form and would change OpenForms while it is
                                       ' being enumerated.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           ' Only modal forms are answered, so the main window and
                                           ' forms opened with Show stay up; setting DialogResult
                                           ' ends that form's ShowDialog loop.
                                           If f.Modal Then f.DialogResult = If(TypeOf f Is ModifyStartupDialog, DialogResult.OK, DialogResult.Yes)
                                       Next
                                   End Sub
            timer.Start()
            ' Public and non-public instance methods are searched; a misspelled name gives Nothing
            ' and the call fails. The timer is disposed once the handler returns.
            target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(target, New Object() {target, EventArgs.Empty})
        End Using
    End Sub

    ' 住戸が二つ（2-1 と 5-1 を評価）の評価済みの物件を保存し、変更設計を始めて（変更範囲は一部住戸）、変更の概要を開く
    Private Shared Sub StartChange(ByVal window As MainWindow, ByVal root As Root, ByVal folder As String)
        window.Show()
        window.OpenDocument("", True)
        ' Gives two rooms, 101 and 102 ("10" & k), each evaluated for 2-1 and 5-1.
        For k As Integer = 1 To 2
            Dim room As DiagramRoom = root.ActiveDocument.DiagramRoot.Rooms.Add()
            room.UnitNumber = "10" & k
            room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected = True
            room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected = True
        Next
        root.ActiveDocument.Properties.Evaluated = True
        ' The file path points into the test's temporary folder, so the save lands where InChange
        ' later deletes it.
        root.ActiveDocument.FilePath = Path.Combine(folder, "物件" & Document.DefaultFileExtension)
        root.Commands.Save.Click()
        root.ActiveDocument.TempFilePath = ""
        Invoke(window, "_modiryDesignButton_Click")
        ' The change-outline page opened here becomes root.ActiveWorkPage, whose form InChange
        ' uses to switch the range to all units.
        root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要).Click()
    End Sub

    ' 一時のフォルダで変更設計を始め（allUnits では変更の概要で変更範囲を全住戸に切り替える）、body を行ってフォルダを消す
    Private Shared Sub InChange(ByVal allUnits As Boolean, ByVal body As Action(Of Root))
        ' A GUID in "N" format (32 hex digits) names the folder, so each test saves into its own
        ' directory.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim root As New Root()
        Using window As New MainWindow(root)
            StartChange(window, root, folder)
            If allUnits Then Invoke(root.ActiveWorkPage.WorkPageForm, "_changeModifyRangeButton_Click")
            body(root)
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub FirstUnitItemTicksAndSaves()
        InChange(True, Sub(root)
            Using dialog As New SelectDisplayItemDialog(root)
                dialog.Show()
                ' Controls.Find searches nested controls and (0) takes the first match; a missing
                ' name throws instead of returning Nothing.
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(dialog.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                ' 利用者と同じく、1 行目の住戸の 2-1 変更欄でスペースキーを押す
                sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(27, 1)
                ' OnKeyDown is looked up on Control but invoked on the sheet, so the sheet's own
                ' override runs through virtual dispatch, as a real key press would.
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Space)})
                ' The row Tag holds the ModifyRoom, read before OK so the assertions see the
                ' object the dialog edited.
                Dim modifyRoom As ModifyRoom = CType(sheet.Rows(1).Tag, ModifyRoom)
                Invoke(dialog, "_okButton_Click")
                Assert.Contains(WorkPageKeys.住戸_火災_感知警報_自住戸, modifyRoom.ModifyItems)
                Assert.True(modifyRoom.CurrentRoom.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected)
            End Using
        End Sub)
    End Sub

    ' 「住戸番号、交付番号の入力」を OK で閉じても、最初の住戸の評価書交付番号が残る
    <Fact>
    Public Sub FirstUnitKeepsIssueNumber()
        InChange(True, Sub(root)
            Dim first As ModifyRoom = root.ActiveDocument.ModifyRooms.Cast(Of ModifyRoom)().First()
            ' The high part is captured before the dialog runs so the later comparison detects any
            ' change OK makes.
            Dim high As String = first.DeliveryNumber_High
            For Each m As ModifyRoom In root.ActiveDocument.ModifyRooms
                ' Every room gets the same lower five digits so each row has them filled in before
                ' OK.
                m.DeliveryNumber_Low = "00001"
            Next

            Using dialog As New IssueNumberDialog(root)
                dialog.Show()
                Invoke(dialog, "_okButton_Click")
                Assert.Equal(DialogResult.OK, dialog.DialogResult)
            End Using
            ' Without this check an empty high part would make the final equality pass trivially.
            Assert.NotEqual("", high)
            Assert.Equal(high, first.DeliveryNumber_High)
        End Sub)
    End Sub

    ' 一部住戸の「住戸番号、交付番号の入力」で「変更住戸を追加」した行に住戸番号、評価書交付番号と下５桁を打ち、もう一行足すと、
    ' 1 行目は残り、2 行目は 1 行目の評価書交付番号から始まる。OK すると二つの住戸が変更住戸に入る
    <Fact>
    Public Sub AddedUnitJoinsTheChange()
        InChange(False, Sub(root)
            Using dialog As New IssueNumberDialog(root)
                dialog.Show()
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(dialog.Controls.Find("_entrySheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                ' 利用者と同じく、欄で F2 を押して打ち、確定する
                Dim type As Action(Of Integer, Integer, String) = Sub(c, r, text)
                                                                     sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(c, r)
                                                                     sheet.EditState = True
                                                                     sheet.Controls.OfType(Of TextBox)().Single().Text = text
                                                                     sheet.EditState = False
                                                                 End Sub
                Invoke(dialog, "_addRoomButton_Click")
                type(0, 0, "101")
                type(1, 0, "000-05-0012")
                Invoke(dialog, "_addRoomButton_Click")
                Assert.Equal({"101", "000-05-0012"}, {sheet(0, 0).Text, sheet(1, 0).Text})
                ' The new row starts with row 0's issue number in column 1; its lower five digits
                ' (column 2) are typed next.
                Assert.Equal("000-05-0012", sheet(1, 1).Text)
                type(2, 0, "00003")
                type(0, 1, "102")
                type(2, 1, "00004")
                Invoke(dialog, "_okButton_Click")
                Assert.Equal(DialogResult.OK, dialog.DialogResult)
            End Using
            ' Equal compares the sequences element by element, so the two changed units must also
            ' come in the order 101, 102.
            Assert.Equal({"101", "102"}, root.ActiveDocument.ModifyRooms.Cast(Of ModifyRoom)().Select(Function(m) m.PreviousRoom.BuildingNumberIncludedUnitNumber))
        End Sub)
    End Sub

    ' 変更の概要の表紙に書いて保管した概要は、ページを開き直してから別紙に切り替えて保管しても残る
    <Fact>
    Public Sub CoverOutlineStaysWhenSeparateSheetIsChosenLater()
        InChange(False, Sub(root)
            Dim form As Form = root.ActiveWorkPage.WorkPageForm
            ' Text written to cell (0, 0) is expected back under 変更の概要１ once the page is stored.
            CType(form.Controls.Find("_outline", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)(0, 0).Text = "外壁の仕上げを変更"
            ' 別のページへ移ると保管され、戻ると表紙のまま開き直す
            root.Commands.Application_Summary.Click()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要).Click()
            ' The form found before leaving the page is used again here, so the test expects the
            ' reopened page to keep the same form instance.
            CType(form.Controls.Find("_separateSheet", True)(0), RadioButton).Checked = True
            root.Commands.Application_Summary.Click()
            Assert.Equal("外壁の仕上げを変更", root.ActiveDocument.ApplicationChangeOutline.GetValue(DocumentApplicationChangeOutlineKeys.変更の概要１))
        End Sub)
    End Sub

    ' 新規の物件（地上 2 階、RC 造）を開いて住戸構成図を作る（開くダイアログには timer が OK で答える）
    Private Shared Sub NewDiagram(ByVal window As MainWindow, ByVal root As Root, ByVal timer As Timer)
        window.Show()
        window.OpenDocument("", True)
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "2")
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "1")
        ' This handler answers every modal with OK and is never removed, so it keeps answering
        ' until the caller disposes the timer.
        AddHandler timer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.DialogResult = DialogResult.OK)
        timer.Start()
        root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
    End Sub

    ' 建設の物件でも、住戸の評価一覧を修正履歴で作り直せる（建設には変更前の住戸がない）
    <Fact>
    Public Sub RevisionHistoryOfUnitsBuildsInConstructionMode()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewDiagram(window, root, timer)
            root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設
            Using page As New ConfirmResultSelfEvaluationUnit(root, WorkPageContainerKeys.結果確認)
                page.OnDisplayChanged(True)
                ' 変更前のない住戸は、新しい住戸として印が付く
                Assert.NotNull(CType(page.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)(1, 0).Tag)
            End Using
        End Using
    End Sub

    ' 修正履歴の住戸の一覧で並び順をタイプ順に変えると、最後の行はメゾネットの下の階になり、前の並びで最後にいた住戸の値を残さない
    <Fact>
    Public Sub RevisionHistoryOrderChangeClearsTheLastRow()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewDiagram(window, root, timer)
            ' 左端の列をメゾネット（タイプ B、101）に結合し、ほかの住戸はタイプ A で 102 から
            Dim diagram As Form = root.ActiveWorkPage.WorkPageForm
            ' Reads a non-public instance property of the diagram form by name; GetValue fails if
            ' the name does not exist.
            Dim member = Function(name As String) GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(diagram)
            CType(member("_drawingEditer"), DiagramDrawingEditer).SelectActiveColAllCell()
            ' The merge command hangs on the menu item's Tag and is clicked directly, turning the
            ' selected left column into one two-floor room.
            CType(CType(member("_mergeCellMenuItem"), ToolStripItem).Tag, Belsara.CommandObjects.Command).Click()
            Dim n As Integer = 102
            ' Example: with the left column merged, its room has two floors and becomes 101 of
            ' type B, while the remaining units are numbered 102, 103 and so on as type A.
            For Each room As DiagramRoom In root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits()
                Dim maisonette As Boolean = room.Floors.Count = 2
                room.UnitNumber = If(maisonette, "101", n.ToString())
                room.PlanTypeName = If(maisonette, "B", "A")
                If Not maisonette Then n += 1
            Next
            root.ActiveDocument.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号
            Using dialog As New ConfirmSelfEvaluationDialog(root)
                dialog.Show()
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(dialog.Controls.Find("_unitTabPage", True)(0).Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                Assert.Equal("101", sheet(1, 0).Text)
                CType(dialog.Controls.Find("_orderRadioButton2", True)(0), RadioButton).Checked = True
                ' After switching to type order, B comes after A, so the maisonette fills the last
                ' two rows: 101 on the second-to-last row, and its lower floor on the last row,
                ' which must show no unit number left over from the earlier order.
                Assert.Equal("101", sheet(1, sheet.MaxRows - 2).Text)
                Assert.Equal("", sheet(1, sheet.MaxRows - 1).Text)
            End Using
        End Using
    End Sub
End Class
