Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet.Editors

' 光・視環境：開口部リストを使う物件で、ページを開くと開口符号の欄に登録した開口部が並ぶ
Public Class LightEnvironmentTests

    ''' <summary>
    ''' Uses a document with no file path, switched to the opening-list mode with one opening, W1,
    ''' registered.
    ''' </summary>
    <Fact>
    Public Sub LightEnvironmentPageOpensWithTheRegisteredOpenings()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            ' 開口部リストを使うと選び、開口部を１つ登録した物件
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use
            With root.ActiveDocument.Openings.Add()
                .Number = 1
                .SpecSymbol = "W1"
            End With
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            ' DoEvents lets queued messages run before the page's sheet is read.
            Application.DoEvents()
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            ' The first item of the combo editor in the opening-symbol cell must be the registered
            ' spec symbol.
            Assert.Equal("W1", CType(sheet.Item(3, 0).Editor, ComboBoxEditor).Items(0).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ASimpleRatioUnderOnePercentAfterTheReductionIsStoredAsPointOne()
        Dim root As New Root()
        Using window As New MainWindow(root)
            ' The window is not shown. Only the document model is used.
            window.OpenDocument("", True)
            Dim light As DocumentUnitLightEnvironment = root.ActiveDocument.UnitLightEnvironment
            light.Groups.Add().Activate()
            ' 居室 10㎡ に 1.0×0.5 の開口（単純開口率 5%）、低減値 5 で表示は 0%以上
            light.SetValue(light.GetDataKey(0, DocumentUnitLightEnvironmentKeys.居室面積), "10")
            light.SetValue(light.GetDataKey(0, DocumentUnitLightEnvironmentKeys.幅), "1.0")
            light.SetValue(light.GetDataKey(0, DocumentUnitLightEnvironmentKeys.高さ), "0.5")
            light.SetValue(DocumentUnitLightEnvironmentKeys.低減値_単純開口率, "5")
            ' Recalc derives the ratios. The 5% ratio less a reduction of 5 is displayed as
            ' "0%以上", while the stored calculation result is 0.1 instead of 0.
            light.Recalc()
            Assert.Equal("0%以上", light.GetValue(DocumentUnitLightEnvironmentKeys.単純開口率))
            Assert.Equal("0.1", light.GetValue(DocumentUnitLightEnvironmentKeys.単純開口率_表示値_計算結果))
        End Using
    End Sub

    ' 住戸をまだ割り当てていない設計内容が２つある物件で、「設計内容の確認・変更」のグループ１からツールバーの「低減値の設定」で
    ' 初期値を３％にして全ての設計内容に反映すると、グループ２の低減値も３になる
    <Fact>
    Public Sub DecreaseValueReachesEveryOtherDesign()
        Dim root As New Root()
        ' A dedicated timer answers on every tick, not once per form, because it checks the
        ' decrease-value dialog's visibility.
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            window.Show()
            window.OpenDocument("", True)
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.NotUse
            Dim doc As DocumentUnitLightEnvironment = root.ActiveDocument.UnitLightEnvironment
            doc.Groups.Add()
            doc.Groups.Add()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            Application.DoEvents()
            Dim form As UnitWorkPageFormBase = CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)
            ' The page is put into change mode before the toolbar command runs.
            form.ContainerForm.EditMode = EditModeKeys.設計内容の変更
            ' 低減値の入力は３で OK、全ての設計内容に反映するかには「はい」で答える
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is Belsara.DialogObjects.InputDecreaseValueDialog AndAlso f.Visible Then
                                               CType(f, Belsara.DialogObjects.InputDecreaseValueDialog).DecreaseValue = 3
                                               CType(f.Controls.Find("_okButton", True)(0), Button).PerformClick()
                                           End If
                                           ' Message boxes are recognized by the type name
                                           ' MessageBoxForm and answered Yes, which applies the
                                           ' value to every design.
                                           If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
                                       Next
                                   End Sub
            timer.Start()
            ' The toolbar item is found by its text.
            CType(form.ContainerForm.Controls.Find("_workPagesToolStrip", True)(0), ToolStrip).Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "低減値の設定").PerformClick()
            ' Switching DestGroup to the second group makes GetValue read that group's value.
            doc.DestGroup = doc.Groups.ItemAt(1)
            Assert.Equal("3", doc.GetValue(DocumentUnitLightEnvironmentKeys.低減値_初期値))
        End Using
    End Sub

    ' 開口部の登録：1～200 のタブに W1 がある物件で、201～400 のタブの最初の欄に W2 を打って登録すると、W1 は 1 番に残り W2 が 201 番に加わる
    <Fact>
    Public Sub OpeningTypedOnTheNextTabLeavesTheFirstTabsOpening()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            With root.ActiveDocument.Openings.Add()
                .Number = 1
                .SpecSymbol = "W1"
            End With
            Using dialog As New Belsara.DialogObjects.RegistOpeningDialog(root)
                dialog.Show()
                ' Index 1 is the 201–400 tab.
                CType(dialog.Controls.Find("_groupTab", True)(0), TabControl).SelectedIndex = 1
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(dialog.Controls.Find("_openingSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
                ' 利用者と同じく、仕様符号の欄で打って確定する
                sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(1, 0)
                sheet.EditState = True
                sheet.Controls.OfType(Of TextBox)().Single().Text = "W2"
                sheet.EditState = False
                CType(dialog.Controls.Find("_registButton", True)(0), Button).PerformClick()
            End Using
            ' Number and symbol are compared as sorted strings, so the check does not depend on
            ' the list's order.
            Assert.Equal({"1 W1", "201 W2"}, root.ActiveDocument.Openings.Cast(Of Opening)().Select(Function(o) o.Number & " " & o.SpecSymbol).OrderBy(Function(t) t))
        End Using
    End Sub

End Class
