Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects

' 長期の認定申請書のページと住戸のページを、新規の物件で本物のフォームと文書のまま動かす
Public Class UnitFormsTests

    ' メニューのボタンと同じく、そのページのコマンドで開く
    Private Shared Function OpenPage(ByVal window As MainWindow, ByVal root As Root, ByVal key As WorkPageKeys) As WorkPageFormBase
        ' Show creates the window and its controls, so layout and events run as they do on screen.
        ' OpenDocument with an empty path and True is the call every test here uses to start a new
        ' project.
        window.Show()
        window.OpenDocument("", True)
        ' The command is looked up from the page key, so the page opens by the same route as its
        ' menu button, and ActiveWorkPage then holds that page.
        root.Commands.GetCommandFromWorkPageKey(key).Click()
        Return root.ActiveWorkPage.WorkPageForm
    End Function

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        ' Controls.Find with True also searches nested children, and the first match is taken. A
        ' missing name throws IndexOutOfRangeException on the empty array, and a control of the
        ' wrong type throws InvalidCastException, so a renamed control fails the test at this
        ' line.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' 登録を押し、登録の確認ダイアログは開いたら OK で閉じる
    Private Shared Sub Register(ByVal form As UnitWorkPageFormBase)
        ' A WinForms timer ticks through the message loop that a modal dialog runs. That lets the
        ' handler answer GroupConfirmDialog while the register call below is still blocked inside
        ' it. Disposing the timer at End Using stops it once the call returns.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' OpenForms is copied first so that closing a form cannot
                                       ' change the collection while it is walked.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is GroupConfirmDialog Then f.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
            timer.Start()
            ' The private handler is invoked by reflection with the form as sender, as a click on
            ' the register button would. If the method is renamed, GetMethod returns Nothing and
            ' Invoke throws NullReferenceException.
            GetType(UnitWorkPageFormBase).GetMethod("RegistButtonClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {form, EventArgs.Empty})
        End Using
    End Sub

    <Fact>
    Public Sub ApplicantBoxSelectsItsTextOnEnter()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim box As TextBox = Find(Of TextBox)(OpenPage(window, root, WorkPageKeys.長期_認定申請書), "_applicant2AddressTextbox1")
            box.Text = "東京都千代田区"
            ' The selection is emptied first, so a full selection afterwards can only come from
            ' the Enter handling.
            box.Select(0, 0)
            ' OnEnter is protected, so it is reached by reflection; it raises Enter as giving the
            ' box focus would.
            GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
            Assert.Equal(box.Text.Length, box.SelectionLength)
        End Using
    End Sub

    <Fact>
    Public Sub LawBoxesStayAPairAndTheChoiceIsStored()
        Dim root As New Root()
        Using window As New MainWindow(root)
            ' 新規の物件は第４項の様式
            Dim form As WorkPageFormBase = OpenPage(window, root, WorkPageKeys.長期_認定申請書)
            ' Checking the not-apply box must clear its partner and put the fixed text into the
            ' overview label. Both are checked before anything is stored.
            Find(Of CheckBox)(form, "_4notApplyLawChecbox").Checked = True
            Assert.False(Find(Of CheckBox)(form, "_4applyLawChecbox").Checked)
            Assert.Equal("別添設計内容説明書による", Find(Of Label)(form, "_4longTermOverviewCommentLabel").Text)
            ' StorePage copies the controls into the document. The stored 法律の適用 value asserted
            ' next is the text "False", which matches the unchecked apply box.
            form.StorePage()
            Assert.Equal("False", root.ActiveDocument.LongTermApplication.GetValue(DocumentLongTermApplicationKeys.法律の適用))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingToForm1KeepsTheTypedApplicant()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenPage(window, root, WorkPageKeys.長期_認定申請書)
            Find(Of TextBox)(form, "_4applicantAddressTextbox1").Text = "大阪府大阪市"
            ' The address was typed while the form 4 layout was shown. Choosing type 1 must carry
            ' it into the matching form 1 box without retyping.
            Find(Of RadioButton)(form, "_longTermApplianceType1RadioButton").Checked = True
            Assert.Equal("大阪府大阪市", Find(Of TextBox)(form, "_1applicantAddressTextbox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub RegisteringANewDesignContentMakesAGroup()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As UnitWorkPageFormBase = CType(OpenPage(window, root, WorkPageKeys.住戸_空気_ホルムアルデヒド), UnitWorkPageFormBase)
            ' The mode is set on the container form before registering, because the register
            ' handler works according to the current edit mode.
            form.ContainerForm.EditMode = EditModeKeys.設計内容の入力
            Register(form)
            Assert.Equal(1, root.ActiveDocument.UnitAirFormaldehyde.Groups.Count)
        End Using
    End Sub

    ' 重量床の「衝撃音対策等級換算スラブ厚」で、ΔLA とスラブ厚が出た後に端部拘束を 0辺 に変えて登録すると、画面から消えた値は文書にも残らない
    <Fact>
    Public Sub HeavyFloorRankToSlabStoresNoResultClearedFromThePage()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            ' A room with plan type A is added before the page opens, so the page has a unit and a
            ' type to work with.
            root.ActiveDocument.DiagramRoot.Rooms.Add().PlanTypeName = "A"
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_音_重量床).Click()
            ' DoEvents handles the messages queued by opening the page before its controls are
            ' touched.
            Application.DoEvents()
            Dim form As UnitWorkPageFormBase = CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase)
            form.ContainerForm.EditMode = EditModeKeys.設計内容の入力
            Find(Of ComboBox)(form, "_typeComboBox").SelectedIndex = 0
            ' The type and standard choices put the slab-thickness conversion inputs on the tabs
            ' into use, as described above.
            Find(Of CheckBox)(form, "_standardCheckBox4").Checked = True
            ' 上階の最高（最初のタブ）：均質単板スラブ、1辺、受音室 10㎡、h1 200mm で ΔLA 3.04、スラブ厚 167.91 が出る
            Dim upperMax As Control = Find(Of TabControl)(form, "_tabControl").TabPages(0)
            Find(Of CheckBox)(upperMax, "_slabStructureCheckBox1").Checked = True
            Find(Of TextBox)(upperMax, "_roomAreaTextBox").Text = "10"
            Find(Of TextBox)(upperMax, "_equivalenceWidthTextBox").Text = "200"
            ' With restraint box 2, the page computes ΔLA at once. The assert confirms a value
            ' exists before the switch below clears it.
            Find(Of CheckBox)(upperMax, "_terminalBindingConditionCheckBox2").Checked = True
            Assert.Equal("3.04", Find(Of TextBox)(upperMax, "_coef_DeltaLATextBox").Text)
            ' Switching restraint to box 1 must clear both results on the page. The result box
            ' then shows the dash instead of 167.91.
            Find(Of CheckBox)(upperMax, "_terminalBindingConditionCheckBox1").Checked = True
            Assert.Equal("－", Find(Of TextBox)(upperMax, "_resultTextBox").Text)
            Register(form)
            Dim doc As DocumentUnitSoundHeavyFloor = root.ActiveDocument.UnitSoundHeavyFloor
            ' GetValue reads through DestGroup, so DestGroup is pointed at the group Register just
            ' created before the reads.
            doc.DestGroup = doc.Groups.ItemAt(0)
            ' GetDataKey joins the block (上階_最高) and the item offset into one key. An empty string
            ' means the value cleared on the page was not written into the group.
            Assert.Equal("", doc.GetValue(doc.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_面積拘束効果ΔLA)))
            Assert.Equal("", doc.GetValue(doc.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_スラブ厚)))
        End Using
    End Sub

    ' 新しい設計内容の入力のまま項目を選ぶと、ページを開いた時に隠れていた欄が作業領域の幅で出る
    <Theory>
    <InlineData(WorkPageKeys.住戸_温熱環境_断熱性能, "等級４", "_blockAreaPanel")>
    <InlineData(WorkPageKeys.住戸_維持管理, "等級３", "_blockOverRank2Panel")>
    <InlineData(WorkPageKeys.住戸_高齢者_専用, "等級５", "_blockStairsPanel")>
    <InlineData(WorkPageKeys.住戸_高齢者_共用, "等級５", "_blockElevatorPanel")>
    <InlineData(WorkPageKeys.住棟_構造, "免震建築物", "_blockIsolationTopPanel")>
    <InlineData(WorkPageKeys.住棟_維持管理, "等級３", "_blockRank3Panel")>
    <InlineData(WorkPageKeys.住棟_更新対策, "等級３", "_blockRenewalPanel")>
    <InlineData(WorkPageKeys.長期_耐震性, "免震建築物", "_blockIsolationTopPanel")>
    <InlineData(WorkPageKeys.長期_省エネ, "6", "_blockCondensationPanel")>
    Public Sub HiddenBlockShowsAtTheWorkAreaWidth(ByVal key As WorkPageKeys, ByVal item As String, ByVal blockName As String)
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenPage(window, root, key)
            ' 住戸のページと並んで出る分類図のウィンドウの通知を、閉じる前に処理しておく
            Application.DoEvents()
            ' 等級などのチェックボックスを、その表示名で探してチェックする
            Dim all As New List(Of Control)({form})
            ' Controls.Find needs a control name, but the boxes are matched by their shown text.
            ' So every control under the form is gathered breadth-first: the list grows while i
            ' walks it, and the loop ends when no control adds further children.
            Dim i As Integer = 0
            Do While i < all.Count
                all.AddRange(all(i).Controls.Cast(Of Control)())
                i += 1
            Loop
            ' First throws if no check box has that text, so a changed label fails here. Only the
            ' first box with that text is checked.
            all.OfType(Of CheckBox)().First(Function(c) c.Text = item).Checked = True
            Dim block As Panel = Find(Of Panel)(form, blockName)
            Assert.True(block.Visible)
            ' The panel must span its parent's full client width, not merely become visible.
            Assert.Equal(block.Parent.ClientSize.Width, block.Width)
        End Using
    End Sub

End Class
