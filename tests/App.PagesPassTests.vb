Imports System.IO
Imports Belsara.DocumentObjects
Imports Xunit
Imports ZALLALOR

' 申請書・住棟・長期・結果確認のページを、起動と同じ Root とメインウィンドウで開き、保存して開き直す
Public Class PagesPassTests

    ''' <summary>
    ''' The test drives the variability page through its real commands, checks which sheet cells are
    ''' editable before and after registering, then ticks not-applicable and expects the tick back
    ''' after a save and reopen.
    ''' </summary>
    <Fact>
    Public Sub J11VariabilityNotApplicableComesBackAfterSaveAndReopen()
        ' The file name carries the document's default extension, so the same path serves both
        ' Save and OpenDocument.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        ' The timer ticks on the UI message loop, also while a modal dialog is running, so it can
        ' answer the dialogs the commands below open, which would otherwise block the test.
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            ' 階の作成は OK で、住戸の選択は最初の住戸を選んで OK で閉じる
            AddHandler timer.Tick, Sub()
                                       ' The open forms are copied with ToArray first, because
                                       ' closing a dialog changes Application.OpenForms during the
                                       ' loop.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           ' Find with True searches nested controls; index 0
                                           ' throws if no _okButton is found.
                                           If TypeOf f Is DiagramBuildFloorsDialog Then CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
                                           If TypeOf f Is LongTermGroupConfirmDialog AndAlso f.Visible Then
                                               ' This lookup depends on the first-floor units added
                                               ' below; without a valid unit, index 0 fails inside
                                               ' the tick.
                                               CType(f, LongTermGroupConfirmDialog).DiagramDrawingEditer.SelectedItems.Add(root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits()(0).DrawingItems(0))
                                               f.DialogResult = DialogResult.OK
                                           End If
                                       Next
                                   End Sub
            ' The timer starts before Show and the commands, so it can answer the dialogs that
            ' NewCom and the variability page open.
            timer.Start()
            window.Show()
            root.Commands.NewCom.Click()
            UnitGroupTests.AddFirstFloorUnits(root)
            root.Commands.LongTerm_Variability.Click()
            ' 設計内容の入力の入力中の行：選択(1)と階高(5)は入力でき、設計値(10)は計算値で入力できない
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            ' Row 0 is the entry row, and column 0 shows its state text.
            Assert.Equal("入力中", sheet(0, 0).Text)
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 1, 0))
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 5, 0))
            Assert.False(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 10, 0))
            ' 入力中の行を登録すると、入力でき住戸選択が開くのは次の入力中の行だけになる（登録した行と、その下の空き行は閉じる）
            GetType(LongTermVariability).GetMethod("RegistButtonClickEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(root.ActiveWorkPage.WorkPageForm, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal("入力中", sheet(0, 1).Text)
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 1, 1))
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 5, 1))
            ' Once registered, row 0 is locked, and row 2 below the new entry row stays closed.
            Assert.False(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 5, 0))
            Assert.False(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 1, 2))
            ' The tick is only on the page form at this point; per the next comment it reaches the
            ' document when the page is left.
            CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_notApplicableCheckBox", True)(0), CheckBox).Checked = True
            ' 長期のページは離れるときに文書へ入る
            root.Commands.LongTerm_Earthquake.Click()
            ' FilePath is set just before the save command so that Save writes to the temp path.
            root.ActiveDocument.FilePath = path
            root.Commands.Save.Click()
            ' Clearing TempFilePath stops Close from comparing the document with a temp copy, as
            ' after Save As.
            root.ActiveDocument.TempFilePath = ""
            root.Commands.Close.Click()
            ' The reopen must succeed; the document and page form are now new ones, built from the
            ' file.
            Assert.True(window.OpenDocument(path, False))
            ' 開き直した文書で初めて開くページ（モードの設定が読み込みより先に来る）
            root.Commands.LongTerm_Variability.Click()
            ' The page form is found again through root, so this checkbox shows only the state
            ' loaded from the file.
            Assert.True(CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_notApplicableCheckBox", True)(0), CheckBox).Checked)
            root.Commands.Close.Click()
        End Using
        ' The file is deleted after the Using block, once the window and timer are disposed.
        File.Delete(path)
    End Sub

    ' 長期・省エネの断熱性能等級のタブ（新規の物件は最新の時期なのでタブ表示）の、名前で探したコントロール
    Private Shared Function EcoThermal(Of T As Control)(ByVal root As Root, ByVal name As String) As T
        ' The thermal controls sit on the first tab only while the page shows tabs, which the
        ' comment above ties to new documents.
        Dim tab As TabControl = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainTab", True)(0), TabControl)
        ' CType throws if the control found under this name is of a different type than T.
        Return CType(tab.TabPages(0).Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub J11EcoThermalSpecificationStandardAndAreaComeBackAfterSaveAndReopen()
        ' The test covers two rounds on one file: specification standard and area 3, then the
        ' credential options added on top, each checked after a reopen.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            root.Commands.NewCom.Click()
            root.ActiveDocument.FilePath = path
            ' ページを離れて保存し、開き直して省エネのページに戻る
            Dim leaveSaveAndReopen = Sub()
                                         root.Commands.LongTerm_Earthquake.Click()
                                         root.Commands.Save.Click()
                                         root.ActiveDocument.TempFilePath = ""
                                         root.Commands.Close.Click()
                                         Assert.True(window.OpenDocument(path, False))
                                         root.Commands.LongTerm_Eco.Click()
                                     End Sub
            ' 仕様基準と地域区分3を選んで、ページを離れて保存し、開き直す
            root.Commands.LongTerm_Eco.Click()
            ' EcoThermal looks the control up again each time, so after a reopen it always reaches
            ' the current form.
            EcoThermal(Of CheckBox)(root, "_areaCheckBox3").Checked = True
            EcoThermal(Of CheckBox)(root, "_newStandardCheckBox3").Checked = True
            leaveSaveAndReopen()
            ' Both boxes must come back from the file, not from the old form, which was closed
            ' with the document.
            Assert.True(EcoThermal(Of CheckBox)(root, "_newStandardCheckBox3").Checked)
            Assert.True(EcoThermal(Of CheckBox)(root, "_areaCheckBox3").Checked)
            ' 認定書等（型式認定、結露対策を含む）を使っても、地域区分は開き直したときに戻る
            EcoThermal(Of CheckBox)(root, "_credentialCheckBox").Checked = True
            EcoThermal(Of CheckBox)(root, "_credentialMethodCheckBox2").Checked = True
            EcoThermal(Of CheckBox)(root, "_licenseCheckBox").Checked = True
            EcoThermal(Of TextBox)(root, "_credentialNumberTextBox").Text = "A-123"
            leaveSaveAndReopen()
            Assert.True(EcoThermal(Of CheckBox)(root, "_licenseCheckBox").Checked)
            ' The area box still being ticked shows that the credential options did not clear the
            ' area selection in the saved data.
            Assert.True(EcoThermal(Of CheckBox)(root, "_areaCheckBox3").Checked)
            root.Commands.Close.Click()
        End Using
        ' The deletion comes after the Using block, once the window is disposed.
        File.Delete(path)
    End Sub
End Class
