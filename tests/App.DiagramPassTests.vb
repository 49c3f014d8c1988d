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
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "2")
        root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "1")
    End Sub

    ' 新規の 2 階建てで左端の列をメゾネットに結合し、住戸情報で上階の玄関階をチェックすると、その避難階が入力できるようになる
    <Fact>
    Public Sub MaisonetteDoorFloorEnablesItsExitFloor()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 200}
            NewTwoStoreyProject(window, root)
            Dim exitEnabled As Boolean = False
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is DiagramCellPropertyDialog Then
                                               Dim sheet As Sheet = CType(f.Controls.Find("_maisonetteOptionSheet", True)(0), Sheet)
                                               sheet.ActivePosition = New Position(0, 0)
                                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Space)})
                                               exitEnabled = sheet(1, 0).Enabled
                                               f.DialogResult = DialogResult.Cancel
                                           ElseIf f.Modal Then
                                               f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            Dim member = Function(name As String) GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page)
            CType(member("_drawingEditer"), DiagramDrawingEditer).SelectActiveColAllCell()
            CType(CType(member("_mergeCellMenuItem"), ToolStripItem).Tag, Belsara.CommandObjects.Command).Click()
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
            Assert.Contains("B1F", root.ActiveDocument.DiagramRoot.Floors.Cast(Of DiagramFloor)().Select(Function(floor) floor.Text))
            Dim page As Form = root.ActiveWorkPage.WorkPageForm
            Dim item = Function(name As String) CType(GetType(DiagramCreater).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page), ToolStripItem)
            item("_allUnitSelectToolButton").PerformClick()
            item("_unitNumberAssignmentMenuItem").PerformClick()
            Dim numbers = root.ActiveDocument.DiagramRoot.Rooms.Cast(Of DiagramRoom)().Select(Function(room) room.UnitNumber)
            Assert.Contains("B101", numbers)
            Assert.Contains("101", numbers)
        End Using
    End Sub
End Class
