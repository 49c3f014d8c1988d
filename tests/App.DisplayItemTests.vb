Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

' 評価済みの物件から変更設計を始め、変更表示事項の選択で最初の住戸の項目をスペースキーで選んで確定する
Public Class DisplayItemTests

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String)
        ' 開いたメッセージボックスには「はい」、変更申請の開始には OK と答える
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If f.Modal Then f.DialogResult = If(TypeOf f Is ModifyStartupDialog, DialogResult.OK, DialogResult.Yes)
                                       Next
                                   End Sub
            timer.Start()
            target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {target, EventArgs.Empty})
        End Using
    End Sub

    <Fact>
    Public Sub FirstUnitItemTicksAndSaves()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            For k As Integer = 1 To 2
                Dim room As DiagramRoom = root.ActiveDocument.DiagramRoot.Rooms.Add()
                room.UnitNumber = "10" & k
                room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected = True
                room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected = True
            Next
            root.ActiveDocument.Properties.Evaluated = True
            root.ActiveDocument.FilePath = Path.Combine(folder, "物件" & Document.DefaultFileExtension)
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            Invoke(window, "_modiryDesignButton_Click")
            ' 変更の概要で変更範囲を全住戸に切り替える
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要).Click()
            Invoke(root.ActiveWorkPage.WorkPageForm, "_changeModifyRangeButton_Click")

            Using dialog As New SelectDisplayItemDialog(root)
                dialog.Show()
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(dialog.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                ' 利用者と同じく、1 行目の住戸の 2-1 変更欄でスペースキーを押す
                sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(27, 1)
                GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Space)})
                Dim modifyRoom As ModifyRoom = CType(sheet.Rows(1).Tag, ModifyRoom)
                Invoke(dialog, "_okButton_Click")
                Assert.Contains(WorkPageKeys.住戸_火災_感知警報_自住戸, modifyRoom.ModifyItems)
                Assert.True(modifyRoom.CurrentRoom.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected)
            End Using
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
