Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects

' 申請書の取り込み、評価項目のチェックの保存、変更設計申請の開始を、起動と同じ Root とメインウィンドウで行う
Public Class ImportChangeTests

    ''' <summary>
    ''' A document is opened only when none is active, so calling this twice moves between pages of
    ''' the same document.
    ''' </summary>
    Private Shared Function OpenPage(ByVal window As MainWindow, ByVal root As Root, ByVal key As WorkPageKeys) As WorkPageFormBase
        window.Show()
        If root.ActiveDocument Is Nothing Then window.OpenDocument("", True)
        root.Commands.GetCommandFromWorkPageKey(key).Click()
        Return root.ActiveWorkPage.WorkPageForm
    End Function

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' 開いたメッセージボックスとダイアログに答え、答えた数を返すタイマー
    Private Shared Function Answer(ByVal counts As Dictionary(Of String, Integer)) As Timer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.Modal Then
                                           ' Counts are kept per form type name, with a type's
                                           ' first appearance storing 1. Any modal form other than
                                           ' the startup dialog is answered Yes.
                                           counts(f.GetType().Name) = If(counts.ContainsKey(f.GetType().Name), counts(f.GetType().Name), 0) + 1
                                           ' 変更申請の開始は一度目だけ OK、二度目が出ればキャンセル
                                           f.DialogResult = If(TypeOf f Is ModifyStartupDialog, If(counts(f.GetType().Name) = 1, DialogResult.OK, DialogResult.Cancel), DialogResult.Yes)
                                       End If
                                   Next
                               End Sub
        ' The timer is returned running, and the Using at each call site stops it when disposed.
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub ImportBringsPhoneNumbersAndExactlyTheTwoCodes()
        ' A GUID name keeps the import file unique in the temp folder, and the file is deleted at
        ' the end.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".erirct")
        ' The XML carries the agent's and designer's postal codes and phone numbers, plus the
        ' city-planning and fire-zone entries that the assertions below check.
        IO.File.WriteAllText(file, "<申請><基本情報><区分>1</区分><申請書種別>1</申請書種別></基本情報><確認申請書_建築物>" &
            "<第二面><代理者><郵便番号>100-0001</郵便番号><電話番号>03-1111-2222</電話番号></代理者><設計者><郵便番号>100-0002</郵便番号><電話番号>03-3333-4444</電話番号></設計者></第二面>" &
            "<第三面><都市計画区域の内外の別等><都市計画区域内>1</都市計画区域内><都市計画区域区分><市街化調整区域>1</市街化調整区域></都市計画区域区分></都市計画区域の内外の別等>" &
            "<防火地域><指定なし>1</指定なし></防火地域></第三面></確認申請書_建築物></申請>")
        Dim root As New Root()
        Using window As New MainWindow(root)
            ' 申請書の作成ボタンと同じく申請者等の概要を開いてから、建築物に関する事項へ移る
            OpenPage(window, root, WorkPageKeys.申請書_申請者等の概要)
            Dim form As WorkPageFormBase = OpenPage(window, root, WorkPageKeys.申請書_建築物に関する事項)
            ' These four boxes are checked and stored before importing, so the later assertions
            ' show what the import leaves in their place.
            For Each name As String In New String() {"_cityPlanArea1", "_cityPlanArea11", "_disasterPrevention1", "_disasterPrevention2"}
                Find(Of CheckBox)(form, name).Checked = True
            Next
            form.StorePage()
            Dim container As Control = form
            ' The loop walks up the parents to the ApplicationContainer hosting the page; the page
            ' must sit inside one, or the walk reaches Nothing and fails.
            Do Until TypeOf container Is ApplicationContainer
                container = container.Parent
            Loop
            Dim counts As New Dictionary(Of String, Integer)
            Using timer As Timer = Answer(counts)
                ' The private import method is called through reflection and returns a boxed
                ' Boolean, read with CBool; the timer answers any confirmation it raises.
                Assert.True(CBool(GetType(ApplicationContainer).GetMethod("ImportXMLApplicationDocument", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(container, New Object() {file})))
            End Using
            ' 取り込みボタンと同じく、開いているページを読み直してから保存する
            form.RefreshPage()
            ' Storing right after RefreshPage writes back controls that now show the imported
            ' values.
            form.StorePage()
            With root.ActiveDocument
                Assert.Equal("03-1111-2222", .ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代理者電話番号))
                Assert.Equal("100-0002", .ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.設計者郵便番号))
                Assert.Equal("03-3333-4444", .ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.設計者電話番号))
                Assert.Equal("3", .ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.都市計画区域))
                Assert.Equal("3", .ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.防火地域))
            End With
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub EvaluationItemTickSurvivesSaveAndReopen()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(OpenPage(window, root, WorkPageKeys.申請書_申請者等の概要), "_evaluatItemSheet")
            Dim row As Integer = 0
            ' Finds the first row whose column-2 cell has a Tag, is unlocked, visible and
            ' unchecked (value 0). The loop has no bound, so such a row must exist.
            Do Until sheet.Item(2, row).Tag IsNot Nothing AndAlso Not sheet.Item(2, row).Lock AndAlso Not sheet.Rows(row).Hidden AndAlso CInt(sheet.Item(2, row).Value) = 0
                row += 1
            Loop
            ' The cell's Tag holds the evaluation item key that is later checked in the document.
            Dim key As Belsara.FixedDataObjects.EvaluationItemTypeKeys = CType(sheet.Item(2, row).Tag, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
            ' 利用者と同じく、チェック欄でスペースキーを押す
            Dim press As Action = Sub()
                                      ' The lambda captures the variable sheet, not its value, so
                                      ' after sheet is reassigned on reopening, the same action
                                      ' works on the new page's sheet.
                                      sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(2, row)
                                      GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Space)})
                                      ' StorePage copies the toggled cell into the document before
                                      ' the assertion reads it.
                                      root.ActiveWorkPage.StorePage()
                                  End Sub
            press()
            Assert.True(root.ActiveDocument.EvaluationItemSelectedStates(key).Selected)
            ' The document gets a path in the temp folder, so Save writes there.
            root.ActiveDocument.FilePath = file
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            ' Closing before reopening means the tick seen afterwards is read from the saved file.
            root.Commands.Close.Click()

            window.OpenDocument(file, False)
            sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(OpenPage(window, root, WorkPageKeys.申請書_申請者等の概要), "_evaluatItemSheet")
            ' 開き直してもチェックが付いているので、もう一度押せば外れる
            press()
            Assert.False(root.ActiveDocument.EvaluationItemSelectedStates(key).Selected)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ChangeDesignStartsAfterOneOk()
        ' A GUID folder ("N" format, no hyphens) holds the saved file and is deleted with
        ' everything in it at the end.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            root.ActiveDocument.Properties.SubjectName = "物件"
            ' The project is marked evaluated and saved under the subject name, so the change run
            ' starts from a saved, evaluated project.
            root.ActiveDocument.Properties.Evaluated = True
            root.ActiveDocument.FilePath = Path.Combine(folder, "物件" & Document.DefaultFileExtension)
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            Dim counts As New Dictionary(Of String, Integer)
            Using timer As Timer = Answer(counts)
                ' The window's private _modiryDesignButton_Click handler is invoked through
                ' reflection, with the window as sender.
                GetType(MainWindow).GetMethod("_modiryDesignButton_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, New Object() {window, EventArgs.Empty})
            End Using
            ' The timer gives Cancel to a second ModifyStartupDialog and counts it too, so a count
            ' of 1 shows the dialog appeared exactly once.
            Assert.Equal(1, counts("ModifyStartupDialog"))
            Assert.Equal(ProjectFileModeKeys.変更, root.ActiveDocument.Properties.ProjectFileMode)
            Assert.Equal(ModifyRoomRangeKeys.一部住戸, CType(root.ActiveDocument.ApplicationChangeOutline.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分), ModifyRoomRangeKeys))
            Assert.EndsWith("_変更設計1回目" & Document.DefaultFileExtension, root.ActiveDocument.FilePath)
            root.Commands.Close.Click()
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ReadOnlyChangeFileIsClosedWithoutStartingTheChange()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "物件" & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            ' The file is saved in change mode before it is reopened read-only.
            root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更
            root.ActiveDocument.FilePath = file
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            root.Commands.Close.Click()
            ' 別のプログラムが書き込みを拒んで開いているので、このファイルは読取り専用で開く
            Dim otherLock As New FileStream(file, FileMode.Open, FileAccess.ReadWrite, FileShare.Read)
            ' 読取り専用で開いた変更申請は、開始できない旨を一度だけ伝えて閉じる（保存も開き直しもしない）
            Dim messages As Integer = 0
            Dim startups As Integer = 0
            Using timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                               If f.Modal Then
                                                   If TypeOf f Is ModifyStartupDialog Then
                                                       startups += 1
                                                       f.DialogResult = DialogResult.Cancel
                                                   Else
                                                       messages += 1
                                                       ' 開き直しが繰り返されるときは、別のプログラムを閉じて止める
                                                       If messages = 4 Then otherLock.Close()
                                                       f.DialogResult = DialogResult.OK
                                                   End If
                                               End If
                                           Next
                                       End Sub
                timer.Start()
                ' With the lock held, this open must take the read-only path. It returns once the
                ' document is closed and the timer has answered its message.
                window.OpenDocument(file, False)
            End Using
            Assert.Equal(1, messages)
            Assert.Equal(0, startups)
            Assert.Null(root.ActiveDocument)
            ' The lock is released before the folder is deleted; closing a FileStream that the
            ' timer has already closed does nothing.
            otherLock.Close()
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
