' Shows the application's option settings from Root.AppConfig in a tabbed dialog, lets the user
' edit them, and writes them back when OK is clicked. The constructor fills the controls through
' LoadDatas. Environment colours and group colours are edited on working copies, and the config
' only receives them in SaveDatas. Each group's GroupColorInformation sits both in _workColorInfos
' and in the Tag of its _groupSheet row, and EditColorInformation changes that shared instance
' through ColorSettingDialog. A new common-data folder is checked with a test file when it is
' chosen, but the file itself is only moved by commonFileCheck on OK, which runs before SaveDatas.
Imports System.IO
Imports ZALLALOR
Imports Belsara.CommonDataObjects

Namespace Belsara.DialogObjects
''' <summary>オプションダイアローグを表します</summary>
Public Class OptionDialog
    Inherits DialogBase
    ''' <summary>色見本用の画像サイズ</summary>
    Protected ReadOnly colorImageSize As Size
    ''' <summary>ワーク用の色設定</summary>
    Protected _workColorInfos As New Dictionary(Of Integer, GroupColorInformation)

    ''' <summary>
    ''' Cloned from the config in LoadDatas, so colour picks and Reset change only this copy until
    ''' SaveDatas imports it back.
    ''' </summary>
    Protected environmentColor As EnvironmentColors

    '色選択ダイアローグで使用するカスタムリスト
    Protected customColors() As Integer

#Region " ToolStripmenuItem - ContextMenu "
    Private _toolStripItems As List(Of ToolStripItem)
#End Region

#Region " EditHelper object "
    Private WithEvents _editManager As Belsara.ElTabelle.EditManager
    ''' <summary>
    ''' Set to the config's stored common folder each time the common-folder browse button is
    ''' clicked; commonFileCheck treats it as the source folder.
    ''' </summary>
    Private _oldCommonFilePath As String
    ''' <summary>
    ''' Starts empty, so commonFileCheck does nothing unless a new folder was accepted through the
    ''' browse button.
    ''' </summary>
    Private _newCommonFliePath As String = ""
    ''' <summary>
    ''' Copies the config into the controls and the working colour tables; the constructor calls it
    ''' after InitializeComponent so every control already exists.
    ''' </summary>
    Protected Sub LoadDatas()
        currentFolderPathTextBox.Text = Root.AppConfig.CurrentFolderPath
        Me._localAppDataPathTextBox.Text = Root.AppConfig.CommonFilePath
        Me.environmentColor = Root.AppConfig.EnvironmentColors.Clone
        For Each item In Root.AppConfig.GroupColorInformations
            ' Each entry is rebuilt from its string form into a new object owned by the dialog;
            ' Dictionary.Add throws on a duplicate key, so this expects an empty _workColorInfos,
            ' as it is right after construction.
            Me._workColorInfos.Add(item.Key, New GroupColorInformation(item.Value.ToString))
        Next
        Me.SetColors()

        '初期値
        Me._renewalDecreaseValueTextBox.Text = Root.AppConfig.DefaultRenewalDecreaseValue
        Me._lightDecreaseValueTextBox.Text = Root.AppConfig.DefaultLightEnvironmentDecreaseValue

        'Excel自動調整
        If Root.AppConfig.ExcelAutoZoom Then
            ' Checking either radio button raises CheckedChanged, which enables the zoom controls
            ' only in manual mode.
            Me._excelZoomAutoRadioButton.Checked = True
        Else
            Me._excelZoomManualRadioButton.Checked = True
            ' The stored value is applied only when it lies within the control's Minimum..Maximum,
            ' because NumericUpDown.Value throws ArgumentOutOfRangeException outside that range;
            ' otherwise the designer value stays.
            If CDec(Root.AppConfig.ExcelZoomRivisionValue) >= Me._excelZoomRevisionNumericUpDown.Minimum _
                And CDec(Root.AppConfig.ExcelZoomRivisionValue) <= Me._excelZoomRevisionNumericUpDown.Maximum Then
                Me._excelZoomRevisionNumericUpDown.Value = CDec(Root.AppConfig.ExcelZoomRivisionValue)
            End If
        End If

        '評価元情報
        Me._evaluationOrganizationNameTextBox.Text = Root.AppConfig.EvaluationOrganizationName
        Me._evaluationOrganizerNumberTextBox.Text = Root.AppConfig.EvaluationOrganizationNumber

    End Sub

    ''' <summary>
    ''' Writes the dialog state back into Root.AppConfig; _okButton_Click calls it after
    ''' commonFileCheck.
    ''' </summary>
    Protected Sub SaveDatas()
        Root.AppConfig.CurrentFolderPath = currentFolderPathTextBox.Text
        If Root.ActiveDocument IsNot Nothing Then
            ' The folder choice is also copied to the open document's Excel export folder when a
            ' document is active.
            Root.ActiveDocument.Properties.ExcelExportFolder = currentFolderPathTextBox.Text
        End If
        ' Imports into the existing config objects rather than replacing them.
        Root.AppConfig.EnvironmentColors.Import(Me.environmentColor)
        For Each item In _workColorInfos
            ' The keys were taken from GroupColorInformations in LoadDatas, so each one is present
            ' in the config indexer.
            Root.AppConfig.GroupColorInformations(item.Key).Import(item.Value)
        Next

        '初期値
        Root.AppConfig.DefaultRenewalDecreaseValue = Me._renewalDecreaseValueTextBox.Text
        Root.AppConfig.DefaultLightEnvironmentDecreaseValue = Me._lightDecreaseValueTextBox.Text

        'Excel自動調整
        Root.AppConfig.ExcelAutoZoom = Me._excelZoomAutoRadioButton.Checked
        ' The zoom value is stored only in manual mode; in auto mode the previously stored value
        ' is kept.
        If Me._excelZoomManualRadioButton.Checked Then
            Me._excelZoomRevisionNumericUpDown.TakeTypedText()
            Root.AppConfig.ExcelZoomRivisionValue = Me._excelZoomRevisionNumericUpDown.Value
        End If

        '評価元情報
        Root.AppConfig.EvaluationOrganizationName = Me._evaluationOrganizationNameTextBox.Text
        ' Only 1 to 3 characters of numeric text are stored, zero-padded to three digits ("7"
        ' becomes "007", "42" becomes "042"); any other text leaves the stored number unchanged.
        If Me._evaluationOrganizerNumberTextBox.Text.Length > 0 AndAlso Me._evaluationOrganizerNumberTextBox.Text.Length < 4 AndAlso IsNumeric(Me._evaluationOrganizerNumberTextBox.Text) Then
            Dim num As Integer
            num = CInt(Me._evaluationOrganizerNumberTextBox.Text)
            Root.AppConfig.EvaluationOrganizationNumber = num.ToString("000")
        End If

    End Sub

    ''' <summary>
    ''' Walks group numbers 1 to MaximumGroupCount, maps group n to row n-1, and paints only groups
    ''' present in _workColorInfos, with redraw suspended for the batch.
    ''' </summary>
    Protected Sub SetColors()
        Dim rowCount As Integer = 0
        Dim row As Integer
        Dim groupNumber As Integer
        Dim gci As GroupColorInformation
        With Me._groupSheet
            .Redraw = False
            For groupNumber = 1 To ZALLALORConstants.MaximumGroupCount
                row = groupNumber - 1
                If Me._workColorInfos.ContainsKey(groupNumber) Then
                    ' The sheet grows by one row when needed; with contiguous groups, MaxRows 3
                    ' and group 4 give row 3, so MaxRows becomes 4 before the row is written.
                    If row > .MaxRows - 1 Then .MaxRows += 1
                    gci = Me._workColorInfos(groupNumber)
                    Me.SetGroupColorInfomation(row, gci)
                End If
            Next
            .Redraw = True
        End With
    End Sub

    ''' <summary>
    ''' Paints one grid row from gci. It saves and restores Redraw so it works both inside
    ''' SetColors' batch and alone from EditColorInformation.
    ''' </summary>
    Private Sub SetGroupColorInfomation(ByVal row As Integer, ByVal gci As GroupColorInformation)
        With Me._groupSheet
            Dim backRedraw As Boolean = .Redraw
            .Redraw = False
            ' The Tag is the object EditColorInformation reads back and edits, and it is the same
            ' instance held in _workColorInfos.
            .Rows(row).Tag = gci
            .Item(ColumnKeys.画面用, row).BackColor = gci.DisplayColor
            .Item(ColumnKeys.画面用, row).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(SystemColors.ControlDarkDark, CType(7, GrapeCity.Win.ElTabelleSheet.BorderLineStyle)), CType(63, GrapeCity.Win.ElTabelleSheet.Borders))
            .Item(ColumnKeys.印刷用, row).BackColor = gci.PrintBackColor
            .Item(ColumnKeys.印刷用, row).SetBorder(New GrapeCity.Win.ElTabelleSheet.BorderLine(SystemColors.ControlDarkDark, CType(7, GrapeCity.Win.ElTabelleSheet.BorderLineStyle)), CType(63, GrapeCity.Win.ElTabelleSheet.Borders))
            ' OwnerDrawEditor rebuilds a GroupColorInformation from the cell value, so the next
            ' line must store gci's string form as the cell text.
            .Item(ColumnKeys.印刷用, row).Editor = New OwnerDrawEditor
            .Item(ColumnKeys.印刷用, row).Text = gci.ToString
            .Redraw = backRedraw
        End With
    End Sub

    Protected Sub RefreshColorImages()
    End Sub

    ''' <summary>
    ''' Returns a colorImageSize bitmap filled with fillColor and framed in black; the frame is
    ''' drawn to Width-1/Height-1 so the right and bottom edges fall inside the bitmap. The caller
    ''' owns the returned image.
    ''' </summary>
    Protected Function CreateColorImage(ByVal fillColor As Color) As Image
        Dim bmp As Bitmap
        Dim g As Graphics
        bmp = New Bitmap(Me.colorImageSize.Width, Me.colorImageSize.Height)
        g = Graphics.FromImage(bmp)
        g.Clear(fillColor)
        Using p As New Pen(Color.Black)
            g.DrawRectangle(p, 0, 0, bmp.Width - 1, bmp.Height - 1)
        End Using
        g.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' The index is the double-clicked tree node's index: 0 is the non-editable cell background, 1
    ''' the header label foreground, 2 the header label background; any other index changes nothing.
    ''' </summary>
    Protected Sub ChoiceColors(ByVal index As Integer)
        Select Case index
            Case 0
                Me.environmentColor.NonEditCellBack = Me.ChoiceColor(Me.environmentColor.NonEditCellBack)
            Case 1
                Me.environmentColor.HeaderLabelFore = Me.ChoiceColor(Me.environmentColor.HeaderLabelFore)
            Case 2
                Me.environmentColor.HeaderLabelBack = Me.ChoiceColor(Me.environmentColor.HeaderLabelBack)
        End Select
        Me.RefreshColorImages()
    End Sub

    ''' <summary>
    ''' Returns defaultColor unless the user presses OK. Custom colours picked in the dialog are
    ''' kept in customColors for the next call, and the help topic current before the dialog opened
    ''' is restored afterwards.
    ''' </summary>
    Protected Function ChoiceColor(ByVal defaultColor As Color) As Color
        Dim selectedColor As Color
        Dim cd As ColorDialog
        Dim helpTopicID As HelpTopicIDs = Root.CurrentHelpTopicID
        selectedColor = defaultColor
        cd = New ColorDialog
        cd.Color = selectedColor
        cd.FullOpen = True
        cd.CustomColors = Me.customColors
        If cd.ShowDialog() = DialogResult.OK Then
            selectedColor = cd.Color
            Me.customColors = cd.CustomColors
        End If
        cd.Dispose()
        Root.SetHelpTopic(Me, helpTopicID)
        Return selectedColor
    End Function

    ''' <summary>
    ''' The values 0 to 2 serve as _groupSheet column indices: display colour, print colour and the
    ''' settings button.
    ''' </summary>
    Private Enum ColumnKeys
        画面用
        印刷用
        設定ボタン
    End Enum

    Private Enum RoomSheetColumns
        Header = -1
        室名 = 0
    End Enum

#End Region

#Region " Dialog Initialize "
    ''' <summary>OptionDialogオブジェクトの新しいインスタンスを初期化します</summary>
    Public Sub New(ByVal root As ZALLALOR.Root)
        ' InitializeComponent must run before the handler hookup and the size calculation, which
        ' use designer controls. The sample size is the image list size less a third of the width
        ' and a sixth of the height in integer division: 16×16 gives 11×14.
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Wired here rather than with Handles; it switches the help topic to match the selected
        ' tab.
        AddHandler tabControl.SelectedIndexChanged, AddressOf tabControl_SelectedIndexChanged

        '色見本用の画像サイズ設定
        Me.colorImageSize = New Size(Me.colorImageList.ImageSize.Width - Me.colorImageList.ImageSize.Width \ 3, Me.colorImageList.ImageSize.Height - Me.colorImageList.ImageSize.Height \ 6)

        LoadDatas()
    End Sub
#End Region

#Region " Dialog Events "

    ''' <summary>
    ''' Tabs 0 to 3 map to their help topics; any other index leaves the current topic in place.
    ''' </summary>
    Private Sub tabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tabControl As TabControl
        tabControl = CType(sender, TabControl)
        Select Case tabControl.SelectedIndex
            Case 0
                Root.SetHelpTopic(Me, HelpTopicIDs.オプション_全般)
            Case 1
                Root.SetHelpTopic(Me, HelpTopicIDs.グループの描画設定)
            Case 2
                Root.SetHelpTopic(Me, HelpTopicIDs.各種設定)
            Case 3
                Root.SetHelpTopic(Me, HelpTopicIDs.オプション_その他)
        End Select
    End Sub

    Private Sub okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SaveDatas()
    End Sub

    ''' <summary>
    ''' Lets the user pick the current folder, starting from the text box path, and restores the
    ''' help topic afterwards.
    ''' </summary>
    Private Sub currentFolderPathRefButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles currentFolderPathRefButton.Click
        Dim helpTopicID As HelpTopicIDs
        helpTopicID = Root.CurrentHelpTopicID
        Dim fbd As New FolderBrowserDialog
        'フォルダを選択するメッセージを指定します
        fbd.Description = "カレントフォルダを選択してください。"
        '初期選択するフォルダを指定します
        fbd.SelectedPath = Me.currentFolderPathTextBox.Text
        If fbd.ShowDialog() = DialogResult.OK Then
            Me.currentFolderPathTextBox.Text = fbd.SelectedPath
        End If
        fbd.Dispose()
        Root.SetHelpTopic(Me, helpTopicID)
    End Sub
    ''' <summary>
    ''' Validates a new common-data folder: the same folder is ignored, a test file must be
    ''' creatable and writable, and an existing common file needs confirmation. Only then is the
    ''' folder put in the text box and _newCommonFliePath; moving the file waits for OK.
    ''' </summary>
    Private Sub _localAppDataPathRefButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _localAppDataPathRefButton.Click
        Dim helpTopicID As HelpTopicIDs
        helpTopicID = Root.CurrentHelpTopicID
        Dim fbd As New FolderBrowserDialog
        'フォルダを選択するメッセージを指定します
        fbd.Description = "共通データ保存フォルダを選択してください。"
        '初期選択するフォルダを指定します
        fbd.SelectedPath = Me._localAppDataPathTextBox.Text
        ' Records the stored path; commonFileCheck compares against it.
        Me._oldCommonFilePath = Root.AppConfig.CommonFilePath
        If fbd.ShowDialog() = DialogResult.OK Then
            'ファイルの存在と書き込み可能かの確認
            If fbd.SelectedPath = Me._localAppDataPathTextBox.Text Then
                fbd.Dispose()
                Root.SetHelpTopic(Me, helpTopicID)
                Exit Sub
            End If
            Dim testPath As String
            testPath = fbd.SelectedPath & "\" & "testWrite.txt"
            ' Uses the first free name among testWrite.txt, testWrite_1.txt, testWrite_2.txt and
            ' so on, so that the probe does not overwrite and then delete a user's file.
            If File.Exists(testPath) Then
                Dim ind As Integer
                For ind = 1 To 100000
                    testPath = fbd.SelectedPath & "\" & "testWrite_" & ind.ToString & ".txt"
                    If Not File.Exists(testPath) Then
                        Exit For
                    End If
                Next
            End If

            Dim isErr As Boolean
            Dim fst As FileStream = Nothing
            isErr = False
            Try
                ' The first probe only checks that a file can be created; on failure the folder is
                ' rejected with a message.
                fst = File.Create(testPath)
            Catch ex As Exception
                isErr = True
            Finally
                If fst IsNot Nothing Then fst.Close()
                If fst IsNot Nothing Then fst.Dispose()
            End Try
            If isErr Then
                Dim msg As String
                msg = "指定フォルダにはファイルが作成できません。"
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                isErr = False
                Dim stw As StreamWriter = Nothing
                Try
                    ' The second probe appends text to the created file, confirming that it can be
                    ' written and not only created.
                    stw = New StreamWriter(testPath, True, System.Text.Encoding.Default)
                    stw.Write("TestWrite1234")
                    stw.Flush()
                Catch ex As Exception
                    isErr = True
                Finally
                    If stw IsNot Nothing Then
                        stw.Close()
                        stw.Dispose()
                    End If
                End Try
                If isErr Then
                    Dim msg As String
                    msg = "指定フォルダには編集可能なファイルが作成できません。"
                    MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    Dim existCommonFile As Boolean
                    Dim commonFileName As String = "\" & CommonData.CommonFileName & CommonData.DefaultFileExtension
                    existCommonFile = File.Exists(fbd.SelectedPath & commonFileName)
                    If existCommonFile Then
                        Dim msg As String
                        msg = "指定フォルダには既に共通データファイルが存在しますので" & vbNewLine _
                            & "既存データを読込んで利用します。"
                        ' Pressing Cancel leaves the previous folder in the text box and
                        ' _newCommonFliePath.
                        If MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = DialogResult.OK Then Me._localAppDataPathTextBox.Text = fbd.SelectedPath : Me._newCommonFliePath = fbd.SelectedPath
                    Else
                        Me._localAppDataPathTextBox.Text = fbd.SelectedPath : Me._newCommonFliePath = fbd.SelectedPath
                    End If
                End If
                ' The test file is deleted whenever it was created, whether or not the folder was
                ' finally accepted.
                File.Delete(testPath)
            End If
        End If
        fbd.Dispose()
        Root.SetHelpTopic(Me, helpTopicID)
    End Sub

    ''' <summary>
    ''' Clears the recent-file list at once after Yes; it does not wait for OK.
    ''' </summary>
    Private Sub ClearFileAccessHistrysButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearFileAccessHistrysButton.Click
        If MessageBox.Show("最近使ったファイルの一覧をクリアします。", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Root.Documents.ClearFileAccessHistrys()
        End If
    End Sub

    Private Sub colorsTreeView_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        If e.Node IsNot Nothing Then
            ChoiceColors(e.Node.Index)
        End If
    End Sub
    ''' <summary>
    ''' Resets only the working environment colours and the custom colour list; group colours are
    ''' untouched, and nothing reaches the config before OK.
    ''' </summary>
    Private Sub colorsResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dr As DialogResult
        dr = MessageBox.Show("すべての色の設定をリセットし、初期状態に戻します。", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If dr = DialogResult.Yes Then
            Me.environmentColor.Reset()
            Me.customColors = New Integer() {}
            Me.RefreshColorImages()
        End If
    End Sub
#End Region
    '共通データファイルの存在チェックと移動
    Private Sub commonFileCheck()
        ' Runs only when a different folder was accepted. If that folder has no common file, the
        ' current data is saved at the old location and copied there; the new file is then opened,
        ' the old file deleted, the data saved at the new path, and the config path updated.
        If Me._newCommonFliePath.Length > 0 AndAlso Me._newCommonFliePath <> Me._oldCommonFilePath Then
            Dim commonFileName As String = "\" & CommonData.CommonFileName & CommonData.DefaultFileExtension
            If Not File.Exists(Me._newCommonFliePath & commonFileName) Then
                ' Pointing FilePath at the old file before Save means the copy below carries the
                ' in-memory data.
                Root.CommonData.FilePath = Me._oldCommonFilePath & commonFileName
                Root.CommonData.Save()
                File.Copy(Me._oldCommonFilePath & commonFileName, Me._newCommonFliePath & commonFileName, False)
            End If
            Dim oldAttr As System.IO.FileAttributes = File.GetAttributes(Me._newCommonFliePath & commonFileName)
            ' The read-only flag is cleared so that the Save at the new path can write the file.
            If (oldAttr And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                oldAttr = oldAttr And Not System.IO.FileAttributes.ReadOnly
                System.IO.File.SetAttributes(Me._newCommonFliePath & commonFileName, oldAttr)
            End If
            ' When the folder already held a common file, this loads its data in place of the
            ' current data, as the confirmation message said.
            Root.CommonData.Open(Me._newCommonFliePath & commonFileName)

            File.Delete(Me._oldCommonFilePath & commonFileName)
            Root.CommonData.FilePath = Me._newCommonFliePath & commonFileName
            Root.CommonData.Save()
            Root.AppConfig.CommonFilePath = Me._newCommonFliePath
        End If
    End Sub

    ''' <summary>
    ''' The common file is moved first; an exception from the file operations in commonFileCheck
    ''' ends the handler before SaveDatas runs.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        '共通データファイルの存在チェックと移動
        Me.commonFileCheck()
        Me.SaveDatas()
    End Sub

    ''' <summary>
    ''' Only clicks in the settings-button column open the colour editor.
    ''' </summary>
    Private Sub _groupSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _groupSheet.CellNotify
        Dim pos As GrapeCity.Win.ElTabelleSheet.Position
        pos = e.Position
        Select Case pos.Column
            Case ColumnKeys.設定ボタン
                EditColorInformation(e.Position.Row)
        End Select
    End Sub

    Private Sub _groupSheet_CellDoubleClick(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ClickEventArgs) Handles _groupSheet.CellDoubleClick
        EditColorInformation(e.Row)
    End Sub
    ''' <summary>
    ''' Edits the row's Tag object in place. It is the same instance as in _workColorInfos, so
    ''' SaveDatas picks up the change; Cancel leaves it unchanged.
    ''' </summary>
    Private Sub EditColorInformation(ByVal row As Integer)
        Dim gci As GroupColorInformation
        gci = CType(Me._groupSheet.Rows(row).Tag, GroupColorInformation)
        Dim csd As New ColorSettingDialog(Root, gci)
        If csd.ShowDialog(CType(Me, System.Windows.Forms.IWin32Window)) = DialogResult.OK Then
            gci.DisplayColor = csd.DisplayColor
            gci.PrintForeColor = csd.PrintForeColor
            gci.PrintBackColor = csd.PrintBackColor
            gci.PrintFillPattern = csd.PrintFillPattern
            Me._groupSheet.Rows(row).Tag = gci
            Me._groupSheet.Item(ColumnKeys.印刷用, row).Text = gci.ToString
            Me.SetGroupColorInfomation(row, gci)
        End If
        csd.Dispose()
    End Sub
    ''' <summary>
    ''' Grid editor that ignores the colour, font and alignment arguments and fills the cell with
    ''' the print brush of the group colour parsed from the cell value.
    ''' </summary>
    Private Class OwnerDrawEditor
        Inherits GrapeCity.Win.ElTabelleSheet.Editors.GridEditor
        Public Sub New()
        End Sub
        Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal rectangle As System.Drawing.Rectangle, ByVal backColor As System.Drawing.Color, ByVal foreColor As System.Drawing.Color, ByVal font As System.Drawing.Font, ByVal textEffect As GrapeCity.Win.ElTabelleSheet.TextEffect, ByVal alignHorizontal As GrapeCity.Win.ElTabelleSheet.AlignHorizontal, ByVal alignVertical As GrapeCity.Win.ElTabelleSheet.AlignVertical, ByVal enabled As Boolean, ByVal printBlackWhite As Boolean, ByVal value As Object)
            Dim rectF As New RectangleF(rectangle.X, rectangle.Y, rectangle.Width, rectangle.Height)
            Dim gci As ZALLALOR.GroupColorInformation
            gci = New ZALLALOR.GroupColorInformation(value.ToString)
            Dim b As Brush
            b = gci.PrintBrush
            g.FillRectangle(b, rectangle)
            b.Dispose()
        End Sub
        ''' <summary>
        ''' Each clone is a new editor, since it holds no state.
        ''' </summary>
        Public Overrides Function Clone() As Object
            Return New OwnerDrawEditor
        End Function
    End Class

    ''' <summary>
    ''' Accepts an integer from 0 to 5; text that does not parse counts as -1, so "7" or "abc" is
    ''' rejected, the stored config value is restored and focus returns to the box.
    ''' </summary>
    Private Sub _lightDecreaseValueTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lightDecreaseValueTextBox.Validated
        Dim ivalue As Integer
        ivalue = 0
        If Not Integer.TryParse(Me._lightDecreaseValueTextBox.Text, ivalue) Then ivalue = -1
        If ivalue > 5 Or ivalue < 0 Then
            MessageBox.Show("無効な設定値です。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me._lightDecreaseValueTextBox.Text = Root.AppConfig.DefaultLightEnvironmentDecreaseValue
            Me._lightDecreaseValueTextBox.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same check as the light value but with a range of 0 to 100: "100" is kept and "101" reverts
    ''' to the stored value.
    ''' </summary>
    Private Sub _renewalDecreaseValueTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _renewalDecreaseValueTextBox.Validated
        Dim ivalue As Integer
        ivalue = 0
        If Not Integer.TryParse(Me._renewalDecreaseValueTextBox.Text, ivalue) Then ivalue = -1
        If ivalue > 100 Or ivalue < 0 Then
            MessageBox.Show("無効な設定値です。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me._renewalDecreaseValueTextBox.Text = Root.AppConfig.DefaultRenewalDecreaseValue
            Me._renewalDecreaseValueTextBox.Focus()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Selects the whole text on focus so that typing replaces the value.
    ''' </summary>
    Private Sub On_TextBox_Focus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lightDecreaseValueTextBox.GotFocus, _renewalDecreaseValueTextBox.GotFocus
        Dim textBox As TextBox
        textBox = CType(sender, TextBox)
        textBox.SelectionStart = 0
        textBox.SelectionLength = textBox.Text.Length
        textBox = Nothing
    End Sub
    Private Sub EvaluationOrganizerText_Focus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _evaluationOrganizationNameTextBox.GotFocus, _evaluationOrganizerNumberTextBox.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' On leaving the box, text that is empty, longer than three characters or not numeric reverts
    ''' to the stored number; otherwise it is zero-padded, so "5" becomes "005".
    ''' </summary>
    Private Sub EvaluationOganizerNumberInput(ByVal sender As Object, ByVal ea As EventArgs) Handles _evaluationOrganizerNumberTextBox.LostFocus
        Dim tb As TextBox
        Dim num As Integer
        tb = Me._evaluationOrganizerNumberTextBox
        If tb.Text.Length = 0 OrElse tb.Text.Length > 3 Then
            tb.Text = Root.AppConfig.EvaluationOrganizationNumber
            Exit Sub
        End If
        If Not IsNumeric(tb.Text) Then
            tb.Text = Root.AppConfig.EvaluationOrganizationNumber
            Exit Sub
        End If
        num = CInt(tb.Text)
        tb.Text = Format(num, "000")
        tb = Nothing
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; the zoom box and its label are enabled only in manual mode.
    ''' </summary>
    Private Sub _excelZoomAutoRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _excelZoomManualRadioButton.CheckedChanged, _excelZoomAutoRadioButton.CheckedChanged
        Me._excelZoomRevisionNumericUpDown.Enabled = Me._excelZoomManualRadioButton.Checked
        Me._excelZoomRivisionLabel.Enabled = Me._excelZoomRevisionNumericUpDown.Enabled
    End Sub

End Class
End Namespace
