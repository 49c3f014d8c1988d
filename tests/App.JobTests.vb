Imports System.IO
Imports Belsara.DocumentObjects
Imports Xunit
Imports ZALLALOR

' 仕事ごとに一つ：起動と同じ Root とメインウィンドウで、メニューとコマンドから行い、その結果を確かめる
Public Class JobTests

    ''' <summary>
    ''' Controls.Find with True searches every nested container, so a control inside a panel or tab
    ''' is still found. The first match is cast to T. If no control has the name, indexing (0)
    ''' throws, and a control of another type fails the cast, so a renamed control stops the test
    ''' here.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' 新規の物件を一つ開いたメインウィンドウ
    Private Shared Function NewProject(ByVal root As Root) As MainWindow
        Dim window As New MainWindow(root)
        ' The window is shown before the new-document command runs, as at start-up. The caller
        ' owns the returned window and disposes it with Using.
        window.Show()
        root.Commands.NewCom.Click()
        Return window
    End Function

    ' モーダルで開くダイアログ（メッセージボックス、ファイルの選択も）には、開くたびに answer で答えながら action を行う
    ' （答えはダイアログの上で後から行い、そこから開くダイアログにもタイマーが答えられるようにする）
    Private Shared Sub Answering(ByVal answer As Action(Of Form), ByVal action As Action)
        ' Each modal form is answered once only. Without this set, every 100 ms tick would queue
        ' another answer for a dialog that is still closing.
        Dim seen As New HashSet(Of Form)
        ' Tick is raised through the message loop, which the modal loop of ShowDialog keeps
        ' pumping while action waits. Leaving the Using block stops the timer and disposes it once
        ' action returns.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The open forms are copied with ToArray, because answering
                                       ' can open or close forms and change OpenForms during the
                                       ' loop.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           ' Modal is set only on forms shown with ShowDialog, so
                                           ' modeless forms such as the main window are never
                                           ' answered.
                                           If f.Modal AndAlso seen.Add(f) Then f.BeginInvoke(answer, f)
                                       Next
                                   End Sub
            timer.Start()
            ' action returns only after every modal loop it started has ended. A dialog that
            ' answer does not close therefore leaves the test waiting here.
            action()
        End Using
    End Sub

    ' action の間に開いたモーダルのダイアログの数（どれも閉じる）
    Private Shared Function DialogsShownBy(ByVal action As Action) As Integer
        ' Counts distinct modal forms, because Answering calls the answer once per form. For
        ' example, a command that shows one warning gives 1.
        Dim shown As Integer = 0
        Answering(Sub(f)
                      shown += 1
                      ' Setting DialogResult on a modal form ends its ShowDialog, so every counted
                      ' dialog is closed with Cancel.
                      f.DialogResult = DialogResult.Cancel
                  End Sub, action)
        Return shown
    End Function

    ' ファイルの選択ダイアログでファイル名を入れて開く／保存する（空ならそのまま）
    Private Shared Sub ChooseFile(ByVal dialog As Form, ByVal path As String)
        ' The file-name box is taken to be the first ComboBox whose style is DropDown. First
        ' throws if the dialog has none. With an empty path, the name the dialog proposes is left
        ' as it is.
        If path <> "" Then dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        ' Clicking the default button confirms the dialog. A form without an AcceptButton throws
        ' here.
        dialog.AcceptButton.PerformClick()
    End Sub

    ' 保存コマンドで新しいファイルに保存し、閉じて開き直す
    Private Shared Function SaveAndReopen(ByVal window As MainWindow, ByVal root As Root) As Document
        Dim doc As Document = root.ActiveDocument
        ' A fresh folder named by a Guid in "N" format (32 hex digits, no hyphens) keeps runs from
        ' overwriting each other's files. The path is set before Save runs, so the command writes
        ' there.
        doc.FilePath = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "物件" & Document.DefaultFileExtension)
        root.Commands.Save.Click()
        doc.TempFilePath = ""
        root.Commands.Close.Click()
        ' The argument False is passed to OpenDocument, and the test requires it to report
        ' success.
        Assert.True(window.OpenDocument(doc.FilePath, False))
        ' Callers read the reopened values from the document that is active after the reopen, not
        ' from doc.
        Return root.ActiveDocument
    End Function

    ''' <summary>
    ''' The "new from file" command is given the saved file. The copy must have no file path, keep
    ''' the subject and the applicant, drop the receipt number and get a different submission code,
    ''' and the source file must stay unchanged on disk.
    ''' </summary>
    <Fact>
    Public Sub J2NewFromAnExistingFileIsAnUnsavedCopyWithANewDataCode()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            Dim doc As Document = root.ActiveDocument
            doc.Properties.SubjectName = "テスト邸"
            doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, "山田太郎")
            doc.Properties.ReceiptNumber = "R-0001"
            Dim source As Document = SaveAndReopen(window, root)
            Dim code As String = source.Properties.SubmissionCode
            ' The source bytes are read before the command runs, so the final assert shows the
            ' command only reads the file.
            Dim bytes As Byte() = File.ReadAllBytes(source.FilePath)
            ' Only the file chooser opens, and it is answered with the saved path.
            Answering(Sub(f) ChooseFile(f, source.FilePath), AddressOf root.Commands.BrowsNew.Click)
            Dim copy As Document = root.ActiveDocument
            Assert.Equal("", copy.FilePath)
            Assert.Equal("テスト邸", copy.Properties.SubjectName)
            Assert.Equal("山田太郎", copy.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.申請者氏名))
            Assert.Equal("", copy.Properties.ReceiptNumber)
            Assert.NotEqual(code, copy.Properties.SubmissionCode)
            Assert.Equal(bytes, File.ReadAllBytes(source.FilePath))
        End Using
    End Sub

    ''' <summary>
    ''' A new project starts with a period chosen. Pressing "change period" resets it to None and
    ''' disables the menu button. Choosing the 2022-10-01-and-after period enables the button again.
    ''' </summary>
    <Fact>
    Public Sub J5ChoosingAPeriodUnlocksTheMenuAndChangingItLocksItAgain()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            ' The button is looked up once and then checked after each change, so the asserts read
            ' its live Enabled state.
            Dim menuButton As Button = Find(Of Button)(window, "_menuApplicationButton")
            ' 新規の物件は最新の時期が選ばれている：「申請時期の変更」で選び直しになり、メニューは使えなくなる
            Find(Of Button)(window, "_changeRequestTimeButton").PerformClick()
            Assert.Equal(TimingOfApplicationKeys.None, root.ActiveDocument.Properties.TimingOfApplication)
            Assert.False(menuButton.Enabled)
            Find(Of Button)(window, "_select20221001AfterButton").PerformClick()
            Assert.Equal(TimingOfApplicationKeys.After221001, root.ActiveDocument.Properties.TimingOfApplication)
            Assert.True(menuButton.Enabled)
        End Using
    End Sub

    ' 申請者を「登録」し、「参照」で編集して会社名と氏名を消したまま登録を押すと、警告が出て、登録した申請者は残る
    <Fact>
    Public Sub J6ApplicantRecordStaysWhenAnEditHasNoName()
        ' The per-user local application data folder plus the product short name. AppConfig is
        ' built from this folder to find the master path.
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Root.Constants.ProductShortName)
        Dim master As String = Path.Combine(New AppConfig(folder).CommonFilePath, Belsara.CommonDataObjects.CommonData.CommonFileName & Belsara.CommonDataObjects.CommonData.DefaultFileExtension)
        ' Nothing marks that no master existed. The Finally block then deletes the master the run
        ' created, instead of writing old bytes back.
        Dim saved As Byte() = If(File.Exists(master), File.ReadAllBytes(master), Nothing)
        Try
            ' 空のユーザーマスターから始める（起動で作られる）
            File.Delete(master)
            Dim root As New Root()
            Using window As MainWindow = NewProject(root)
                root.Commands.Application_Summary.Click()
                Dim form As Form = root.ActiveWorkPage.WorkPageForm
                Dim applicant As GrapeCity.Win.ElTabelleSheet.Sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(form, "_applicant")
                ' The two cells set are the company name and the person name, which the later edit
                ' clears.
                applicant(2, 1).Text = "山田建設"
                applicant(2, 3).Text = "山田太郎"
                ' 窓マネージャーの無いテストの画面では、ダイアログが活性になった知らせ（一覧を作る）をここで送る
                Dim activate As Action(Of Form) = Sub(f) GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {EventArgs.Empty})
                ' The registration dialog is answered by sending the activation and pressing
                ' submit. This creates the one applicant record.
                Answering(Sub(f)
                              activate(f)
                              Find(Of Button)(f, "_submit").PerformClick()
                          End Sub, AddressOf Find(Of Button)(form, "_registApplicant").PerformClick)
                ' Pressing submit with both names empty opens the warning message box from inside
                ' the reference dialog's answer. The same timer answers that box through the Else
                ' branch. Cancel then closes the reference dialog.
                Answering(Sub(f)
                              If TypeOf f Is ApplicationApplicantReference Then
                                  activate(f)
                                  Find(Of Button)(f, "_EditUpdate").PerformClick()
                                  Dim detail As GrapeCity.Win.ElTabelleSheet.Sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(f, "_applicant")
                                  detail(2, 1).Text = ""
                                  detail(2, 3).Text = ""
                                  Find(Of Button)(f, "_submit").PerformClick()
                                  Find(Of Button)(f, "_cancel").PerformClick()
                              Else
                                  ' 「氏名又は会社名が未入力です。」
                                  f.DialogResult = DialogResult.OK
                              End If
                          End Sub, AddressOf Find(Of Button)(form, "_referApplicant").PerformClick)
                ' Exactly one applicant, still named "山田建設", proves the refused edit neither
                ' removed nor replaced the record.
                Assert.Equal({"山田建設"}, root.CommonData.Applicants.Cast(Of Belsara.CommonDataObjects.Applicant)().Select(Function(a) a.Text))
            End Using
        Finally
            ' Restores the user's master file, or removes the one this run created.
            If saved Is Nothing Then File.Delete(master) Else File.WriteAllBytes(master, saved)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the map and water-level radio buttons and texts on the liquefaction page. After saving
    ''' and reopening, the same page must show the same four values.
    ''' </summary>
    <Fact>
    Public Sub J7LiquefactionEntriesComeBackAfterSaveAndReopen()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            root.Commands.Application_Liquefaction.Click()
            Dim form As Form = root.ActiveWorkPage.WorkPageForm
            Find(Of RadioButton)(form, "_mapThereRadioButton").Checked = True
            Find(Of TextBox)(form, "_liquefyInformationTextBox").Text = "液状化マップに記載あり"
            Find(Of RadioButton)(form, "_waterLevelThereRadioButton").Checked = True
            Find(Of TextBox)(form, "_waterLevelTextBox").Text = "2.5"
            SaveAndReopen(window, root)
            ' Opening the page again builds a new page form from the reopened document, so the
            ' asserts read loaded data, not the old controls.
            root.Commands.Application_Liquefaction.Click()
            form = root.ActiveWorkPage.WorkPageForm
            Assert.True(Find(Of RadioButton)(form, "_mapThereRadioButton").Checked)
            Assert.Equal("液状化マップに記載あり", Find(Of TextBox)(form, "_liquefyInformationTextBox").Text)
            Assert.True(Find(Of RadioButton)(form, "_waterLevelThereRadioButton").Checked)
            Assert.Equal("2.5", Find(Of TextBox)(form, "_waterLevelTextBox").Text)
        End Using
    End Sub

    ' 液状化の欄の「...」の入力補助（ユーザーマスター）：追加・更新で 1 行あけて二つ打って確定し、続けてその下の空き行に打って確定すると、三つとも別の No で登録される
    <Fact>
    Public Sub J7LiquefactionTextsTypedAroundAGapAreAllRegistered()
        Dim root As New Root()
        Dim commonFile As String = Path.Combine(root.AppConfig.CommonFilePath, Belsara.CommonDataObjects.CommonData.CommonFileName & Belsara.CommonDataObjects.CommonData.DefaultFileExtension)
        ' ReadAllBytes expects the master file to exist already. Its bytes are written back in
        ' Finally.
        Dim saved As Byte() = File.ReadAllBytes(commonFile)
        Try
            Using window As MainWindow = NewProject(root)
                root.Commands.Application_Liquefaction.Click()
                Dim box As TextBox = Find(Of TextBox)(root.ActiveWorkPage.WorkPageForm, "_mapRemarksTextBox")
                ' stored is a function, so each call queries the master again. It counts only
                ' entries whose DataKey matches the box's Tag and whose value is not empty.
                Dim stored = Function() root.CommonData.AboutLiquefaction.Cast(Of Belsara.CommonDataObjects.AboutLiquefaction)().Where(Function(a) a.Data.DataKey = CInt(box.Tag) AndAlso a.Data.Value <> "")
                ' The first new row is addressed as before, taking the filled rows to be the first
                ' ones.
                Dim before As Integer = stored().Count()
                Using dialog As New Belsara.DialogObjects.LiquefactionTextInputDialog(root, box)
                    dialog.Show()
                    Find(Of RadioButton)(dialog, "_updateRadioButton").Checked = True
                    Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(dialog, "_sheet")
                    ' 利用者と同じく、文言の欄で打って確定し、「確定」を押して保存の確認に OK と答える
                    Dim type As Action(Of Integer, String) = Sub(r, text)
                                                                 ' The active position is the text column at row r.
                                                                 sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(3, r)
                                                                 ' Turning EditState on opens the cell editor, whose
                                                                 ' single child TextBox takes the text. Turning it
                                                                 ' off commits the value the way a user leaving the
                                                                 ' cell does.
                                                                 sheet.EditState = True
                                                                 sheet.Controls.OfType(Of TextBox)().Single().Text = text
                                                                 sheet.EditState = False
                                                             End Sub
                    ' Each commit presses the confirm button and answers the save confirmation
                    ' with OK.
                    Dim commit As Action = Sub() Answering(Sub(f) f.DialogResult = DialogResult.OK, AddressOf Find(Of Button)(dialog, "_btnExec").PerformClick)
                    ' Worked example: with before = 4, rows 4 and 6 get text and row 5 stays
                    ' empty. The second call after the first commit targets row 6 again, as the
                    ' empty row below the committed entries.
                    type(before, "盛土")
                    type(before + 2, "埋立地")
                    commit()
                    type(before + 2, "旧河道")
                    commit()
                End Using
                ' Skip(before) takes the new entries to follow the old ones in the master's order.
                Dim added = stored().Skip(before).ToList()
                ' Sorting makes the check independent of the order in which the entries were
                ' registered.
                Assert.Equal({"埋立地", "旧河道", "盛土"}, added.Select(Function(a) a.Data.Value).OrderBy(Function(v) v))
                ' Three distinct DataIndex values show that no new entry overwrote another one.
                Assert.Equal(3, added.Select(Function(a) a.Data.DataIndex).Distinct().Count())
            End Using
        Finally
            File.WriteAllBytes(commonFile, saved)
        End Try
    End Sub

    ' ユーザーマスター（起動で開く）に名前を加えて、保存せずに閉じると、ファイルは元のまま
    <Fact>
    Public Sub MasterClosedWithoutSavingLeavesItsFileAsItWas()
        Dim root As New Root()
        Dim commonFile As String = root.CommonData.FilePath
        Dim saved As Byte() = File.ReadAllBytes(commonFile)
        Try
            root.CommonData.NonUnitRoomNames.Add("機械室")
            ' Close is called with False and must report success. The file bytes must then equal
            ' the copy taken before the name was added.
            Assert.True(root.CommonData.Close(False))
            Assert.Equal(saved, File.ReadAllBytes(commonFile))
        Finally
            ' The file is written back even when an assert fails, so later tests start from the
            ' same master.
            File.WriteAllBytes(commonFile, saved)
        End Try
    End Sub

    ' ユーザーマスターにあるシートの設定（ControlConfigs）は、起動で開いたマスターを保存しても残る
    <Fact>
    Public Sub MasterKeepsItsSheetSettingsWhenSaved()
        ' This Root is used only to learn the master's path.
        Dim commonFile As String = New Root().CommonData.FilePath
        Dim saved As Byte() = File.ReadAllBytes(commonFile)
        Try
            Dim xml As New Xml.XmlDocument()
            xml.Load(commonFile)
            ' Adds a ControlConfigs element that stores a column width of 123 for a form named
            ' OldForm. The Root created next loads the master with this element in it.
            xml.DocumentElement.AppendChild(xml.CreateElement("ControlConfigs")).InnerXml = "<OldForm><_sheet><ColumnInfo><Columns><Column Index=""0"" Width=""123"" /></Columns></ColumnInfo></_sheet></OldForm>"
            xml.Save(commonFile)
            Dim root As New Root()
            Assert.True(root.CommonData.Save())
            xml.Load(commonFile)
            ' The XPath also requires the document element to be UserMasterDocument. If the saved
            ' master lacks the width, SelectSingleNode returns Nothing and the assert fails.
            Assert.NotNull(xml.SelectSingleNode("/UserMasterDocument/ControlConfigs/OldForm/_sheet/ColumnInfo/Columns/Column[@Width='123']"))
        Finally
            File.WriteAllBytes(commonFile, saved)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses another structure, rank 1 and a description on the structure page, plus the
    ''' certificate checkbox with no number. Moving on must be refused with one dialog, and the
    ''' choices must survive a save and reopen.
    ''' </summary>
    <Fact>
    Public Sub J9StructureGradeAndDocumentComeBackAndAnEmptyCertificateNumberIsRefused()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            root.Commands.Building_Struct.Click()
            Dim page As WorkPage = root.ActiveWorkPage
            Dim form As Form = page.WorkPageForm
            Find(Of CheckBox)(form, "_structureOtherCheckBox").Checked = True
            Find(Of CheckBox)(form, "_otherRankCollapseCheckBox1").Checked = True
            ' This checkbox is searched from the window, not the page form.
            Find(Of CheckBox)(window, "_descriptionCheckBox1").Checked = True
            Find(Of CheckBox)(form, "_otherCredentialCollapseCheckBox").Checked = True
            ' 認定番号が空のまま次のページ（維持管理）へ移ろうとすると、警告が出てページに留まる
            Dim menu As ToolStrip = Find(Of ToolStrip)(CType(form, BuildingWorkPageFormBase).ContainerForm, "_workPagesToolStrip")
            ' The toolbar button for the next page is found by its Tag being the maintenance
            ' command.
            Dim nextPage As ToolStripButton = menu.Items.OfType(Of ToolStripButton)().First(Function(b) b.Tag Is root.Commands.Building_Maintenance)
            Assert.Equal(1, DialogsShownBy(AddressOf nextPage.PerformClick))
            ' Assert.Same proves the active page object did not change after the refused move.
            Assert.Same(page, root.ActiveWorkPage)
            SaveAndReopen(window, root)
            root.Commands.Building_Struct.Click()
            form = root.ActiveWorkPage.WorkPageForm
            Assert.True(Find(Of CheckBox)(form, "_otherRankCollapseCheckBox1").Checked)
            Assert.True(Find(Of CheckBox)(window, "_descriptionCheckBox1").Checked)
        End Using
    End Sub

    ''' <summary>
    ''' Checks that rank 2 chosen on the structure page appears in the self-evaluation list.
    ''' </summary>
    <Fact>
    Public Sub J12SelfEvaluationListShowsTheGradeOfTheBuildingPage()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            root.Commands.Building_Struct.Click()
            Dim form As Form = root.ActiveWorkPage.WorkPageForm
            Find(Of CheckBox)(form, "_structureOtherCheckBox").Checked = True
            Find(Of CheckBox)(form, "_otherRankCollapseCheckBox2").Checked = True
            root.Commands.ConfirmResult_SelfEvaluation_Building.Click()
            ' The list sheet is read from the page that the self-evaluation command makes active.
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = Find(Of GrapeCity.Win.ElTabelleSheet.Sheet)(root.ActiveWorkPage.WorkPageForm, "_mainSheet")
            ' 1 行目が耐震等級（倒壊等防止）
            Assert.Equal("2", sheet.Item(4, 1).Text.Trim())
        End Using
    End Sub

    ''' <summary>
    ''' Exports the application XML twice. Without a structure, one warning appears and no file is
    ''' written. With one set, the file holds the subject name and the applicant.
    ''' </summary>
    <Fact>
    Public Sub J14ApplicationXmlHoldsTheBuildingAndApplicantAndNeedsAStructure()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            Dim doc As Document = root.ActiveDocument
            doc.Properties.SubjectName = "テスト邸"
            doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, "山田太郎")
            doc.Properties.ApplyDate = "2024/05/01"
            doc.FilePath = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "物件" & Document.DefaultFileExtension)
            ' The export is expected beside the project file, named after the subject.
            Dim xml As String = Path.Combine(Path.GetDirectoryName(doc.FilePath), "テスト邸.xml")
            Dim outputButton As Button = Find(Of Button)(window, "_outputXMLButton")
            ' 構造が選ばれていなければ、警告だけで保存先も訊かず、何も書かない
            Assert.Equal(1, DialogsShownBy(AddressOf outputButton.PerformClick))
            Assert.False(File.Exists(xml))
            ' The structure is stored as the enum value's integer written as a string.
            doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, CInt(Belsara.FixedDataObjects.ConstructionDetailTypeKeys.ＲＣ造_一般).ToString())
            ' An empty path keeps the dialog's proposed name and folder, which the next line
            ' expects to be the xml path.
            Answering(Sub(f) ChooseFile(f, ""), AddressOf outputButton.PerformClick)
            Dim text As String = File.ReadAllText(xml)
            Assert.Contains("<t_name>テスト邸</t_name>", text)
            Assert.Contains("<name>山田太郎</name>", text)
        End Using
    End Sub

    ''' <summary>
    ''' With steel construction, 2-6 takes its fire certificate number. 3-1 is empty until a
    ''' type-approval number is given for the general part of the structural frame.
    ''' </summary>
    <Fact>
    Public Sub J14SteelFrameNumbersOfTheApplicationXmlHoldNoFireNumber()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            Dim doc As Document = root.ActiveDocument
            doc.Properties.SubjectName = "鉄骨邸"
            doc.Properties.ApplyDate = "2024/05/01"
            doc.FilePath = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "物件" & Document.DefaultFileExtension)
            Dim xml As String = Path.Combine(Path.GetDirectoryName(doc.FilePath), "鉄骨邸.xml")
            Dim outputButton As Button = Find(Of Button)(window, "_outputXMLButton")
            doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, CInt(Belsara.FixedDataObjects.ConstructionDetailTypeKeys.Ｓ造_一般).ToString())
            ' 2-6 の認定番号があり、3-1 は鉄骨の部位にまだ何も選んでいない
            doc.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected = True
            doc.BuildingFire.SetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号, "F-26")
            Answering(Sub(f) ChooseFile(f, ""), AddressOf outputButton.PerformClick)
            Dim text As XDocument = XDocument.Load(xml)
            ' Single throws if the element is missing or appears more than once, so each number
            ' must be written exactly once.
            Assert.Equal("F-26", text.Descendants("NINTEI_2_6").Single().Value)
            Assert.Equal("", text.Descendants("NINTEI_3_1").Single().Value)
            ' 一般部に型式認定の番号を入れると、3-1 はその番号だけ
            doc.BuildingDeterioration.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定, "True")
            doc.BuildingDeterioration.SetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号, "S-31")
            ' The second export writes to the same path, and the file is loaded again to read the
            ' new 3-1 value.
            Answering(Sub(f) ChooseFile(f, ""), AddressOf outputButton.PerformClick)
            text = XDocument.Load(xml)
            Assert.Equal("S-31", text.Descendants("NINTEI_3_1").Single().Value)
        End Using
    End Sub

    <Fact>
    Public Sub J19OptionIsWrittenToProgramConfigAndAnInvalidValueIsRefused()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Root.Constants.ProductShortName)
        ' The same folder is later given to a fresh AppConfig, which reads the file the window
        ' wrote.
        Dim config As String = Path.Combine(folder, AppConfig.ConfigFileName)
        Dim saved As Byte() = If(File.Exists(config), File.ReadAllBytes(config), Nothing)
        Try
            Dim root As New Root()
            ' The window is not in a Using block. It is closed explicitly before the config file
            ' is reread.
            Dim window As New MainWindow(root)
            window.Show()
            Dim before As String = root.AppConfig.DefaultLightEnvironmentDecreaseValue
            Dim refused As String = Nothing
            Answering(Sub(f)
                          ' The option dialog gets the edits. Any other modal form opened
                          ' meanwhile, such as the refusal message, is answered with OK.
                          If TypeOf f Is Belsara.DialogObjects.OptionDialog Then
                              Dim light As TextBox = Find(Of TextBox)(f, "_lightDecreaseValueTextBox")
                              light.Text = "6"
                              ' Validated normally fires when focus leaves the box, so OnValidated
                              ' is invoked by reflection. The refused "6" is expected to turn back
                              ' into the old value.
                              GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(light, New Object() {EventArgs.Empty})
                              refused = light.Text
                              ' "7" is accepted and must reach the file through the OK button.
                              Find(Of TextBox)(f, "_renewalDecreaseValueTextBox").Text = "7"
                              Find(Of Button)(f, "_okButton").PerformClick()
                          Else
                              f.DialogResult = DialogResult.OK
                          End If
                      End Sub, AddressOf root.Commands.OptionCom.Click)
            Assert.Equal(before, refused)
            window.Close()
            ' A new AppConfig reads the file from disk, not the values held by root.
            Dim reread As New AppConfig(folder)
            Assert.Equal("7", reread.DefaultRenewalDecreaseValue)
            Assert.Equal(before, reread.DefaultLightEnvironmentDecreaseValue)
        Finally
            ' Restores the user's config, or deletes the one this run created.
            If saved Is Nothing Then File.Delete(config) Else File.WriteAllBytes(config, saved)
        End Try
    End Sub

    ' 設計評価データの取り込みで、変更住戸の二層ある設計内容は、取り込んだ設計内容の後ろに一度だけ、二層とも戻る
    <Fact>
    Public Sub J15ImportKeepsBothLayersOfAChangedUnitsDesignContent()
        Dim root As New Root()
        Using window As MainWindow = NewProject(root)
            Dim design As Document = root.ActiveDocument
            ' The design file gets one design content with one layer. Its path is kept after the
            ' save and reopen.
            design.UnitRenewal.SetValue(DocumentUnitRenewalKeys.設計内容数, "1")
            design.UnitRenewal.SetValue(design.UnitRenewal.GetDataKey(0, DocumentUnitRenewalKeys.層数), "1")
            Dim file As String = SaveAndReopen(window, root).FilePath
            root.Commands.Close.Click()
            root.Commands.NewCom.Click()
            Dim doc As DocumentUnitRenewal = root.ActiveDocument.UnitRenewal
            ' 変更住戸二つが同じ設計内容に入っている
            For Each room As DiagramRoom In {root.ActiveDocument.DiagramRoot.Rooms.Add(), root.ActiveDocument.DiagramRoot.Rooms.Add()}
                Dim changed As ModifyRoom = root.ActiveDocument.ModifyRooms.Add
                changed.CurrentRoom = room
                changed.ModifyItems.Add(WorkPageKeys.住戸_更新対策)
                ' Room keys are joined with commas. TrimStart drops the leading comma when the
                ' value was empty: "" & "," & "k1" gives ",k1", which becomes "k1", then "k1,k2".
                doc.SetValue(doc.GetDataKey(0, DocumentUnitRenewalKeys.住戸Key), (doc.GetValue(doc.GetDataKey(0, DocumentUnitRenewalKeys.住戸Key)) & "," & room.Key).TrimStart(","c))
            Next
            doc.SetValue(DocumentUnitRenewalKeys.設計内容数, "1")
            doc.SetValue(doc.GetDataKey(0, DocumentUnitRenewalKeys.層数), "2")
            ' The existing content is given two layers, and index 1 holds "3100". After the import
            ' it must be found at content 1.
            doc.SetValue(doc.GetDataKey(0, DocumentUnitRenewalKeys.設計内容数, 1), "3100")
            ' Only the file chooser has a ComboBox, so it gets the design file. Other dialogs are
            ' confirmed with their default button.
            Answering(Sub(f) ChooseFile(f, If(f.Controls.OfType(Of ComboBox)().Any(), file, "")),
                      Sub() GetType(MainWindow).GetMethod("_importDesignDocumentButton_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, New Object() {window, EventArgs.Empty}))
            ' Two contents after import means the changed content was appended once, with both
            ' layers, behind the imported one.
            Assert.Equal("2", doc.GetValue(DocumentUnitRenewalKeys.設計内容数))
            Assert.Equal("3100", doc.GetValue(doc.GetDataKey(1, DocumentUnitRenewalKeys.設計内容数, 1)))
        End Using
    End Sub
End Class
