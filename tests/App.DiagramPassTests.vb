Imports System.Reflection
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports Xunit
Imports ZALLALOR

' 住戸構成図のコマンドを通る（起動と同じ Root とメインウィンドウから）
Public Class DiagramPassTests

    ' 新規の物件を 2 階建てで作る
    Private Shared Sub NewTwoStoreyProject(ByVal window As MainWindow, ByVal root As Root)
        window.Show()
        window.OpenDocument("", True)
        ' Two floors above ground and structure code "1" are set before the diagram page is
        ' opened.
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "2")
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "1")
    End Sub

    ' タイマーの度に、T のダイアログの OK を一度だけ押し、ほかのモーダルには OK で答える。押したかどうかを返す
    Private Shared Function OkOnce(Of T As Form)(ByVal timer As Timer) As Func(Of Boolean)
        ' clicked lives in the closure shared by the Tick handler and the returned function, so
        ' the caller reads its latest value.
        Dim clicked As Boolean = False
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If TypeOf f Is T Then
                                           ' Once clicked, later T forms are skipped outright,
                                           ' neither clicked again nor answered with OK.
                                           If clicked Then Continue For
                                           clicked = True
                                           ' 押した後の確認には次の回で答えるので、クリックはタイマーの外で起こす
                                           Dim ok As Button = CType(f.Controls.Find("_okButton", True)(0), Button)
                                           ' PerformClick runs the button's Click handler rather
                                           ' than only setting DialogResult.
                                           f.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
                                       ElseIf f.Modal Then
                                           f.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        Return Function() clicked
    End Function

    ' 新規の 2 階建てで左端の列をメゾネットに結合し、住戸情報で上階の玄関階をチェックすると、その避難階が入力できるようになる
    <Fact>
    Public Sub MaisonetteDoorFloorEnablesItsExitFloor()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            ' Set inside the tick while the cell-property dialog is open, and read only after the
            ' command returns.
            Dim exitEnabled As Boolean = False
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is DiagramCellPropertyDialog Then
                                               Dim sheet As Sheet = CType(f.Controls.Find("_maisonetteOptionSheet", True)(0), Sheet)
                                               sheet.ActivePosition = New Position(0, 0)
                                               ' Space sent through OnKeyDown toggles cell (0, 0)
                                               ' as a key press would; the sheet's override runs by
                                               ' virtual dispatch.
                                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Space)})
                                               exitEnabled = sheet(1, 0).Enabled
                                               ' Cancel closes the dialog; only the Enabled state
                                               ' observed beforehand is asserted.
                                               f.DialogResult = DialogResult.Cancel
                                           ElseIf f.Modal Then
                                               f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' Any modal dialogs raised while the page opens are answered with OK by the ElseIf
            ' branch.
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            Dim member = Function(name As String) GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page)
            CType(member("_drawingEditer"), DiagramDrawingEditer).SelectActiveColAllCell()
            CType(CType(member("_mergeCellMenuItem"), ToolStripItem).Tag, Belsara.CommandObjects.Command).Click()
            ' The cell-property command opens the dialog modally, so the tick above runs and sets
            ' exitEnabled before Click returns.
            CType(CType(member("_cellPropertyToolButton"), ToolStripItem).Tag, Belsara.CommandObjects.Command).Click()
            Assert.True(exitEnabled)
        End Using
    End Sub

    ' 新規の 2 階建てで住戸構成図を開き、階の作成で地下階に 1 を打って OK すると、地下の階 B1F ができる。
    ' 全住戸の選択から住戸番号の割り当てをすると、B1F の住戸は B101、1F の住戸は 101 になる
    <Fact>
    Public Sub TypedBasementCountBuildsTheBasementFloor()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is DiagramBuildFloorsDialog Then
                                               ' 利用者が打つのと同じく、地下階の欄の文字だけが 1 になる
                                               f.Controls.Find("_undergroundFloorCountNumericUpDown", True)(0).Controls.OfType(Of TextBox)().First().Text = "1"
                                               ' PerformClick runs the dialog's OK handler, so the
                                               ' typed text goes through the same path as a user's
                                               ' OK.
                                               CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
                                           ElseIf TypeOf f Is DiagramUnitNumberAssignmentDialog Then
                                               CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
                                           ElseIf f.Modal Then
                                               f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            ' With one basement floor typed, the floor list gains B1F alongside the above-ground
            ' floors.
            Assert.Contains("B1F", root.ActiveDocument.DiagramRoot.Floors.Cast(Of DiagramFloor)().Select(Function(floor) floor.Text))
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            Dim item = Function(name As String) CType(GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page), ToolStripItem)
            ' Selecting all units first makes the assignment cover every room; its dialog is
            ' confirmed by the tick through PerformClick.
            item("_allUnitSelectToolButton").PerformClick()
            item("_unitNumberAssignmentMenuItem").PerformClick()
            ' The query is lazy and is enumerated by each Contains after the assignment, so it
            ' sees the new numbers.
            Dim numbers = root.ActiveDocument.DiagramRoot.Rooms.Cast(Of DiagramRoom)().Select(Function(room) room.UnitNumber)
            Assert.Contains("B101", numbers)
            Assert.Contains("101", numbers)
        End Using
    End Sub

    ' 長期 要の物件で、長期使用構造等を評価しない住戸に入っている長期使用構造等面積は、一覧表の入力を OK しても消えない
    <Fact>
    Public Sub UnitTableOkKeepsLongTermAreaOfUnitWithoutLongTerm()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            ' These two settings make the project require the long-term structure confirmation,
            ' the case under test.
            root.ActiveDocument.Properties.TimingOfApplication = TimingOfApplicationKeys.After221001
            root.ActiveDocument.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否, "True")
            ' The returned check is not used here; OkOnce is needed to press the unit table's OK
            ' exactly once.
            Dim clicked As Func(Of Boolean) = OkOnce(Of DiagramUnitTableDialog)(timer)
            timer.Start()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            ' First picks the first valid unit and throws if the diagram has none.
            Dim room As DiagramRoom = root.ActiveDocument.DiagramRoot.Rooms.Cast(Of DiagramRoom)().First(Function(r) r.IsValidUnit)
            room.LongTermArea = "55.5"
            ' The area stays filled while the room stops being evaluated for long-term use, which
            ' is the combination the OK must not clear.
            room.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.長期要否).Selected = False
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            ' Clicking the menu item opens the unit table dialog modally; the timer presses its
            ' OK, and the area is checked afterwards.
            CType(GetType(DiagramCreater).GetProperty("_unitTableShowMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page), ToolStripItem).PerformClick()
            Assert.Equal("55.5", room.LongTermArea)
        End Using
    End Sub

    ' 変更の物件で、変更の対象でない（使えない）住戸と一緒に選んだ住戸の住戸情報を OK しても、
    ' 選んだ住戸の避難階・出入口階と住戸の床面積は消えない
    <Fact>
    Public Sub CellPropertyOkKeepsUnitDataWhenADisabledUnitIsSelectedToo()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            ' clicked() is asserted later to prove OK really ran; without it, unchanged values
            ' would pass even if the dialog never closed through OK.
            Dim clicked As Func(Of Boolean) = OkOnce(Of DiagramCellPropertyDialog)(timer)
            timer.Start()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            Dim member = Function(name As String) GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page)
            Dim editer As DiagramDrawingEditer = CType(member("_drawingEditer"), DiagramDrawingEditer)
            editer.SelectActiveColAllCell()
            ' Selecting the whole left column of the unmerged two-storey diagram gives one room
            ' per floor, hence the expected length of 2.
            Dim rooms As DiagramRoom() = root.ActiveDocument.DiagramRoot.Rooms.ToItems(editer.SelectedItems)
            Assert.Equal(2, rooms.Length)
            ' The lower-door position indexes both flag lists for the first room.
            Dim lower As DiagramRoom.MaisonetteUnitDoorPositions = DiagramRoom.MaisonetteUnitDoorPositions.下階玄関
            rooms(0).IsExitFloorList(lower) = True
            rooms(0).IsGatewayFloorList(lower) = True
            rooms(0).UnitFloorArea = "70"
            rooms(1).UnitFloorArea = "60"
            ' 変更設計では、変更の対象にしなかった住戸が使えなくなる
            root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更
            ' The second room is disabled, as change mode does for units left out of the change,
            ' and is selected together with the first.
            rooms(1).Enabled = False
            CType(CType(member("_cellPropertyToolButton"), ToolStripItem).Tag, Belsara.CommandObjects.Command).Click()
            Assert.True(clicked())
            Assert.True(rooms(0).IsExitFloorList(lower))
            Assert.True(rooms(0).IsGatewayFloorList(lower))
            ' Only the enabled room's values are checked; the disabled room's area of 60 is not
            ' asserted.
            Assert.Equal("70", rooms(0).UnitFloorArea)
        End Using
    End Sub

    ' 新規の 2 階建てで住戸構成図を開き、階のない行の列数に 3 と打っても落ちず、階も増えない
    <Fact>
    Public Sub ColumnCountTypedIntoRowWithoutFloorIsIgnored()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            ' Only the floor-building dialog is pressed once; other modals get OK.
            OkOnce(Of DiagramBuildFloorsDialog)(timer)
            timer.Start()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            Dim sheet As Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_floorSheet", True)(0), Sheet)
            ' Column 2 of row 5 lies in a row with no floor, since only two floors exist; typing 3
            ' there must not add floors.
            sheet(2, 5).Text = "3"
            Assert.Equal(2, root.ActiveDocument.DiagramRoot.Floors.Count)
        End Using
    End Sub
End Class
