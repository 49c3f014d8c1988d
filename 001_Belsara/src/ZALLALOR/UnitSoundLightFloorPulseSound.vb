' Edits one data block of a DocumentUnitSoundLightFloor, chosen at construction by a
' SoundDataBlockKeys value that also sets the header text and the block key used for every read
' and write. A five-item rank group drives ReflectionRank, which stacks and shows only the panels
' that apply and hides the rest. RefreshEnableState enables only the sub-options and text boxes
' that belong to the current choices, and clears those it disables. LoadData copies stored values
' into the controls and SaveData writes them back, both through GetDataKey with the same block key
' and field offsets. Check group managers and the credential box raise the events that call the
' two refresh methods.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class UnitSoundLightFloorPulseSound
    Inherits UnitWorkPageSoundFormBase

    Private _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    ''' <summary>
    ''' Document block paired with _typeKey in the constructor. It stays None for any type key
    ''' outside the four handled cases, and every GetDataKey call in LoadData and SaveData uses it.
    ''' </summary>
    Private _dataBlockKey As DocumentUnitSoundLightFloorBlockKeys = DocumentUnitSoundLightFloorBlockKeys.None
    Private _parentForm As UnitSoundLightFloor = Nothing
    ''' <summary>
    ''' Its CheckedChanged is handled, so choosing or clearing a slab structure re-runs
    ''' ReflectionRank.
    ''' </summary>
    Private WithEvents _structureCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Set to the rank that ReflectionRank last laid out.
    ''' </summary>
    Private _lastRank As Integer = 0
    Private WithEvents _slabStructureCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Top-level finishing category group of five boxes; its checked item decides which numbered
    ''' sub-group RefreshEnableState enables.
    ''' </summary>
    Private WithEvents _finishingMaterialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Sub-groups 1 to 4 hold three options each and group 5 holds two. RefreshEnableState clears
    ''' each one whenever its category is not the checked one.
    ''' </summary>
    Private WithEvents _finishingMaterialCheckGroupManager1 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager2 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager3 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager4 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager5 As CheckGroupManager = Nothing

    ''' <summary>
    ''' Builds only the designer layout. No document, block key or check groups are set up, so
    ''' LoadData, SaveData and ReflectionRank need the other constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Wires the page to a parent form and its active document, then builds the rank choices and
    ''' check groups before the first layout. ReflectionRank and RefreshEnableState come last
    ''' because both read those groups.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal parentForm As UnitSoundLightFloor, ByVal typeKeyValue As SoundDataBlockKeys)
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        _root = root

        _parentForm = parentForm
        ' The document is captured here once. LoadData and SaveData test the parent's current
        ' ActiveUnitDocument but cast this captured reference.
        _activeUnitDocument = _parentForm.ActiveUnitDocument
        _typeKey = typeKeyValue
        ' Each of the four handled type keys sets the header and the matching document block. Any
        ' other value keeps the designer header and a None block key.
        Select Case _typeKey
            Case SoundDataBlockKeys.上階_最高
                _headerLabel1.Text = "上階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundLightFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                _headerLabel1.Text = "上階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundLightFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                _headerLabel1.Text = "下階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundLightFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                _headerLabel1.Text = "下階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundLightFloorBlockKeys.下階_最低
        End Select

        InitializeControlDesignSettings(Me)

        ' コントロールリストの作成
        _inputControls = New List(Of System.Windows.Forms.Control)
        _saveValues = New Dictionary(Of System.Windows.Forms.Control, Object)

        ' Ranks are added highest first and tagged with their number, so the checked item's Tag is
        ' the integer stored in the document. The code reads a single CheckedItem from this group.
        With _rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級５", 5)) '0
            _inputControls.Add(.AddItem("等級４", 4)) '1
            _inputControls.Add(.AddItem("等級３", 3)) '2
            _inputControls.Add(.AddItem("等級２", 2)) '3
            _inputControls.Add(.AddItem("等級１", 1)) '4
            ' The column limit follows the item count, five here, so adding or removing a rank
            ' needs no change on this line.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' Holds the same three slab boxes as the next manager; only this manager's CheckedChanged
        ' is handled here.
        _structureCheckGroupManager = New CheckGroupManager()
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox1)
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox2)
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox3)

        _slabStructureCheckGroupManager = New CheckGroupManager()
        _slabStructureCheckGroupManager.AddItem(_slabStructureCheckBox1)
        _slabStructureCheckGroupManager.AddItem(_slabStructureCheckBox2)
        _slabStructureCheckGroupManager.AddItem(_slabStructureCheckBox3)

        _finishingMaterialCheckGroupManager = New CheckGroupManager()
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox1)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox2)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox3)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox4)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox5)

        _finishingMaterialCheckGroupManager1 = New CheckGroupManager()
        _finishingMaterialCheckGroupManager1.AddItem(_finishingMaterialCheckBox1_1)
        _finishingMaterialCheckGroupManager1.AddItem(_finishingMaterialCheckBox1_2)
        _finishingMaterialCheckGroupManager1.AddItem(_finishingMaterialCheckBox1_3)

        _finishingMaterialCheckGroupManager2 = New CheckGroupManager()
        _finishingMaterialCheckGroupManager2.AddItem(_finishingMaterialCheckBox2_1)
        _finishingMaterialCheckGroupManager2.AddItem(_finishingMaterialCheckBox2_2)
        _finishingMaterialCheckGroupManager2.AddItem(_finishingMaterialCheckBox2_3)

        _finishingMaterialCheckGroupManager3 = New CheckGroupManager()
        _finishingMaterialCheckGroupManager3.AddItem(_finishingMaterialCheckBox3_1)
        _finishingMaterialCheckGroupManager3.AddItem(_finishingMaterialCheckBox3_2)
        _finishingMaterialCheckGroupManager3.AddItem(_finishingMaterialCheckBox3_3)

        _finishingMaterialCheckGroupManager4 = New CheckGroupManager()
        _finishingMaterialCheckGroupManager4.AddItem(_finishingMaterialCheckBox4_1)
        _finishingMaterialCheckGroupManager4.AddItem(_finishingMaterialCheckBox4_2)
        _finishingMaterialCheckGroupManager4.AddItem(_finishingMaterialCheckBox4_3)

        ' Category 5 has only two options. LoadData, SaveData and RefreshEnableState all tie
        ' _finishingMaterialTextBox5 to its second option, where categories 1 to 4 use the third.
        _finishingMaterialCheckGroupManager5 = New CheckGroupManager()
        _finishingMaterialCheckGroupManager5.AddItem(_finishingMaterialCheckBox5_1)
        _finishingMaterialCheckGroupManager5.AddItem(_finishingMaterialCheckBox5_2)

        ' The credential box thus runs ReflectionRank through this handler and RefreshEnableState
        ' through its Handles clause.
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged

        ' タブインデックスの設定
        InitializeTabIndex(_workAreaPanel)

        ' Initial layout runs with no rank checked, so rank is 0 and every _block panel is hidden.
        ReflectionRank()

        ' Initial enable pass: no finishing category is chosen, so every finishing option starts
        ' disabled and every text box starts empty.
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Panel that GetCheckBoxByName and GetTextBoxByName search, and that ReflectionRank lays out.
    ''' </summary>
    Public Overrides ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    ''' <summary>
    ''' Tells callers which of the four blocks this page edits.
    ''' </summary>
    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return (_typeKey)
        End Get
    End Property

    ''' <summary>
    ''' データロード
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub LoadData()
        ' Nothing is read unless the parent's document and its DestGroup exist. ReflectionRank
        ' still runs at the end, so the layout matches whatever controls were set.
        If _parentForm.ActiveUnitDocument IsNot Nothing AndAlso _parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then
            Dim doc = CType(_activeUnitDocument, DocumentUnitSoundLightFloor)

            Dim key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_等級)
            Dim rank = doc.GetIntValue(key)
            ' A stored rank of 0 means none was saved, and the rank group is left as it is. A
            ' value with no matching Tag is also ignored.
            If rank <> 0 Then
                Dim c = _rankGroupCheckBox.FindItemByTag(rank, True)
                If c IsNot Nothing Then
                    c.Checked = True
                End If
            End If

            key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)
            _roomNameTextBox.Text = doc.GetValue(key)

            ' The credential number is read only when the flag is true, and only after the box is
            ' checked, because RefreshEnableState blanks that text while the box is unchecked.
            key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.上階_該当なし)
            If doc.GetBoolValue(key) Then
                _credentialCheckBox.Checked = True
                'CheckBoxに変更に伴い、Clickイベントが発生しないので、直接処理する 2014.4.9

                _isolationCredentialTextBox.Text = doc.GetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_特認_認定番号))
            End If

            ' The three slab flags are tested in order and the first true one wins. At most one
            ' slab box is checked, even if the document holds several flags.
            key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.下階_該当なし)
            If doc.GetBoolValue(key) Then
                _slabStructureCheckBox1.Checked = True
            Else
                key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分2)
                If doc.GetBoolValue(key) Then
                    _slabStructureCheckBox2.Checked = True
                Else
                    key = doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分3)
                    If doc.GetBoolValue(key) Then
                        _slabStructureCheckBox3.Checked = True
                    End If
                End If
            End If

            Dim i As Integer

            ' Each finishing category i owns enum values starting at 40 + (i - 1) * 10. Offset 0
            ' is the category flag, 1 to 3 are the options and 4 is the text, so i = 3 uses 60,
            ' 61, 62, 63 and 64.
            For i = 1 To 5
                key = doc.GetDataKey(_dataBlockKey, CType(40 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                If doc.GetBoolValue(key) Then
                    ' 区分にチェックがある場合

                    GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString(), WorkAreaPanel).Checked = True

                    key = doc.GetDataKey(_dataBlockKey, CType(41 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                    If doc.GetBoolValue(key) Then
                        GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_1", WorkAreaPanel).Checked = True
                    End If

                    key = doc.GetDataKey(_dataBlockKey, CType(42 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                    If doc.GetBoolValue(key) Then
                        GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_2", WorkAreaPanel).Checked = True

                        ' For category 5 the text belongs to option 2, because that category has
                        ' no third option; i = 5 reads key 84.
                        If i = 5 Then
                            key = doc.GetDataKey(_dataBlockKey, CType(44 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                            GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text = doc.GetValue(key)
                        End If
                    End If

                    ' Categories 1 to 4 read the text only when option 3 is set. The text is
                    ' assigned after that box is checked so that RefreshEnableState does not blank
                    ' it.
                    If i < 5 Then
                        key = doc.GetDataKey(_dataBlockKey, CType(43 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                        If doc.GetBoolValue(key) Then
                            GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_3", WorkAreaPanel).Checked = True

                            key = doc.GetDataKey(_dataBlockKey, CType(44 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys))
                            GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text = doc.GetValue(key)
                        End If
                    End If
                End If
            Next
        End If

        ReflectionRank()
    End Sub

    ''' <summary>
    ''' データセーブ
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SaveData()
        ' Nothing is written without a document and DestGroup, the same guard LoadData uses.
        If _parentForm.ActiveUnitDocument Is Nothing Then Exit Sub
        If _parentForm.ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub

        Dim doc = CType(_activeUnitDocument, DocumentUnitSoundLightFloor)

        ' With no rank checked, the stored rank is left as it was.
        If _rankGroupCheckBox.CheckedItem() IsNot Nothing Then
            doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_等級), CInt(_rankGroupCheckBox.CheckedItem.Tag).ToString())
        End If

        doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級), _roomNameTextBox.Text)

        ' When the credential box is checked, only its flag and number are written and the slab
        ' and finishing choices are skipped. This matches ReflectionRank, which hides their panels
        ' in that case.
        If _credentialCheckBox.Checked Then
            doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.上階_該当なし), "True")

            ' An empty credential number is not written, so any number already stored under that
            ' key stays.
            If _isolationCredentialTextBox.Text.Length > 0 Then
                doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_特認_認定番号), _isolationCredentialTextBox.Text)
            End If

        Else

            ' Only the checked slab box's flag is written, as the string "True"; the other two
            ' slab keys are not touched.
            If _slabStructureCheckBox1.Checked Then
                doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.下階_該当なし), "True")

            ElseIf _slabStructureCheckBox2.Checked Then
                doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分2), "True")

            ElseIf _slabStructureCheckBox3.Checked Then
                doc.SetValue(doc.GetDataKey(_dataBlockKey, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分3), "True")

            End If

            Dim i As Integer

            ' Uses the same key layout as LoadData. For i = 5 the text key is 84 and follows
            ' option 2; for i = 1 to 4 it follows option 3.
            For i = 1 To 5
                If GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString(), WorkAreaPanel).Checked Then
                    ' 区分にチェックがある場合

                    doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(40 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), "True")

                    If GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_1", WorkAreaPanel).Checked Then
                        doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(41 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), "True")
                    End If

                    If GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_2", WorkAreaPanel).Checked Then
                        doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(42 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), "True")

                        If i = 5 AndAlso GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text.Length > 0 Then
                            doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(44 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text)
                        End If
                    End If

                    If i < 5 AndAlso GetCheckBoxByName("_finishingMaterialCheckBox" & i.ToString() & "_3", WorkAreaPanel).Checked Then
                        doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(43 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), "True")

                        If GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text.Length > 0 Then
                            doc.SetValue(doc.GetDataKey(_dataBlockKey, CType(44 + (i - 1) * 10, DocumentUnitSoundLightFloorKeys)), GetTextBoxByName("_finishingMaterialTextBox" & i.ToString(), WorkAreaPanel).Text)
                        End If
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the visible panel stack from the rank, the credential box and the slab choice. Rank
    ''' 0 or 1 shows no panel. Rank 2 to 5 shows the first panel, adds the second unless the
    ''' credential box is checked, and adds the third once a slab structure is chosen.
    ''' </summary>
    Private Sub ReflectionRank()
        Dim rank As Integer = 0

        If _rankGroupCheckBox.CheckedItem() IsNot Nothing Then
            rank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
        End If

        Dim _subFormList As List(Of Control) = New List(Of Control)

        ' Example: rank 3 with the credential box unchecked and slab box 2 checked lists the
        ' first, second and third panels, in that order.
        If rank > 1 Then
            _subFormList.Add(_blockFirstPanel)

            If _credentialCheckBox.Checked Then
                ' 特認

            Else

                _subFormList.Add(_blockSecondPanel)

                If _structureCheckGroupManager.CheckedItem IsNot Nothing Then
                    _subFormList.Add(_block3rdPanel)
                End If
            End If
        End If

        ' ※ちらつかないように対応 2014.5.1
        Me._workAreaPanel.SuspendLayout()

        ' The scroll position is saved and AutoScroll is turned off while panels move, then both
        ' are restored, so a relayout keeps the current view.
        Dim scrolly As Integer = Me._workAreaPanel.VerticalScroll.Value
        Me._workAreaPanel.AutoScroll = False ' ※一時ＯＦＦ

        _workAreaPanel.Refresh()

        ' Panels are stacked below the rank group, each one past the previous bottom plus both
        ' margins. For example, a rank group Bottom of 40 with Margin.Bottom 3 and a panel
        ' Margin.Top of 3 puts that panel at y 46.
        Dim y As Integer = _rankGroupCheckBox.Bottom + _rankGroupCheckBox.Margin.Bottom
        Dim blockControl As Control
        For Each blockControl In _subFormList
            blockControl.Visible = True
            blockControl.Location = New System.Drawing.Point(0, y + blockControl.Margin.Top)
            y = blockControl.Bottom + blockControl.Margin.Bottom
        Next

        Dim editControl As Control

        ' Any Panel whose name contains "_block" and is not in the list is hidden. A new block
        ' panel must follow that naming to be hidden here.
        For Each editControl In Me._workAreaPanel.Controls
            If TypeOf (editControl) Is Panel AndAlso editControl.Name.IndexOf("_block") >= 0 Then
                If Not _subFormList.Contains(editControl) Then
                    editControl.Visible = False
                End If
            End If
        Next

        Me._workAreaPanel.AutoScroll = True

        Me._workAreaPanel.VerticalScroll.Value = scrolly
        ' Horizontal scroll always returns to the left edge, while the vertical position is kept.
        Me._workAreaPanel.HorizontalScroll.Value = 0

        Me._workAreaPanel.ResumeLayout(True)

        _lastRank = rank
    End Sub

    ''' <summary>
    ''' A slab choice decides whether the third panel appears, so the stack is rebuilt.
    ''' </summary>
    Private Sub OnCheckGroupManager_CheckedChanged(sender As Object, e As CheckGroupManager.CheckedChangedEventArgs) Handles _structureCheckGroupManager.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Attached to the credential box in the constructor; toggling it hides or shows the second and
    ''' third panels.
    ''' </summary>
    Private Sub OnCheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' A rank change can show or hide every block panel, so the stack is rebuilt.
    ''' </summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(sender As Object, e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' A change in the top-level finishing group or any sub-group re-runs the enable rules.
    ''' </summary>
    Private Sub FinishingMaterialCheckGroupManager_CheckedChanged(sender As Object, e As CheckGroupManager.CheckedChangedEventArgs) Handles _finishingMaterialCheckGroupManager.CheckedChanged, _finishingMaterialCheckGroupManager1.CheckedChanged, _finishingMaterialCheckGroupManager2.CheckedChanged, _finishingMaterialCheckGroupManager3.CheckedChanged, _finishingMaterialCheckGroupManager4.CheckedChanged, _finishingMaterialCheckGroupManager5.CheckedChanged
        RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Derives enable state from the current choices and clears what it disables. Text whose
    ''' controlling box is unchecked is set to empty, and sub-groups whose category is not chosen
    ''' lose their checked item.
    ''' </summary>
    Private Sub RefreshEnableState()
        _isolationCredentialTextBox.Enabled = _credentialCheckBox.Checked
        _isolationCredentialLabel.Enabled = _isolationCredentialTextBox.Enabled

        If _credentialCheckBox.Checked = False Then
            _isolationCredentialTextBox.Text = ""
        End If

        ' With category 2 checked, only options 2_1 to 2_3 are enabled. With no category checked,
        ' all fourteen options are disabled.
        If _finishingMaterialCheckGroupManager.CheckedItem IsNot Nothing Then
            _finishingMaterialCheckBox1_1.Enabled = _finishingMaterialCheckGroupManager.CheckedItem Is _finishingMaterialCheckBox1
            _finishingMaterialCheckBox1_2.Enabled = _finishingMaterialCheckBox1_1.Enabled
            _finishingMaterialCheckBox1_3.Enabled = _finishingMaterialCheckBox1_1.Enabled

            _finishingMaterialCheckBox2_1.Enabled = _finishingMaterialCheckGroupManager.CheckedItem Is _finishingMaterialCheckBox2
            _finishingMaterialCheckBox2_2.Enabled = _finishingMaterialCheckBox2_1.Enabled
            _finishingMaterialCheckBox2_3.Enabled = _finishingMaterialCheckBox2_1.Enabled

            _finishingMaterialCheckBox3_1.Enabled = _finishingMaterialCheckGroupManager.CheckedItem Is _finishingMaterialCheckBox3
            _finishingMaterialCheckBox3_2.Enabled = _finishingMaterialCheckBox3_1.Enabled
            _finishingMaterialCheckBox3_3.Enabled = _finishingMaterialCheckBox3_1.Enabled

            _finishingMaterialCheckBox4_1.Enabled = _finishingMaterialCheckGroupManager.CheckedItem Is _finishingMaterialCheckBox4
            _finishingMaterialCheckBox4_2.Enabled = _finishingMaterialCheckBox4_1.Enabled
            _finishingMaterialCheckBox4_3.Enabled = _finishingMaterialCheckBox4_1.Enabled

            _finishingMaterialCheckBox5_1.Enabled = _finishingMaterialCheckGroupManager.CheckedItem Is _finishingMaterialCheckBox5
            _finishingMaterialCheckBox5_2.Enabled = _finishingMaterialCheckBox5_1.Enabled
        Else
            _finishingMaterialCheckBox1_1.Enabled = False
            _finishingMaterialCheckBox1_2.Enabled = False
            _finishingMaterialCheckBox1_3.Enabled = False
            _finishingMaterialCheckBox2_1.Enabled = False
            _finishingMaterialCheckBox2_2.Enabled = False
            _finishingMaterialCheckBox2_3.Enabled = False
            _finishingMaterialCheckBox3_1.Enabled = False
            _finishingMaterialCheckBox3_2.Enabled = False
            _finishingMaterialCheckBox3_3.Enabled = False
            _finishingMaterialCheckBox4_1.Enabled = False
            _finishingMaterialCheckBox4_2.Enabled = False
            _finishingMaterialCheckBox4_3.Enabled = False
            _finishingMaterialCheckBox5_1.Enabled = False
            _finishingMaterialCheckBox5_2.Enabled = False
        End If

        ' Clearing runs after the enable pass, so a category that is no longer chosen does not
        ' keep a checked option.
        If _finishingMaterialCheckBox1_1.Enabled = False Then
            _finishingMaterialCheckGroupManager1.CheckedItem = Nothing
        End If
        If _finishingMaterialCheckBox2_1.Enabled = False Then
            _finishingMaterialCheckGroupManager2.CheckedItem = Nothing
        End If
        If _finishingMaterialCheckBox3_1.Enabled = False Then
            _finishingMaterialCheckGroupManager3.CheckedItem = Nothing
        End If
        If _finishingMaterialCheckBox4_1.Enabled = False Then
            _finishingMaterialCheckGroupManager4.CheckedItem = Nothing
        End If
        If _finishingMaterialCheckBox5_1.Enabled = False Then
            _finishingMaterialCheckGroupManager5.CheckedItem = Nothing
        End If

        ' Each text box and its label follow the option tied to free text, and the text is emptied
        ' when that option is off.
        _finishingMaterialTextBox1.Enabled = _finishingMaterialCheckBox1_3.Checked
        _finishingMaterialLabel1.Enabled = _finishingMaterialTextBox1.Enabled

        If _finishingMaterialCheckBox1_3.Checked = False Then
            _finishingMaterialTextBox1.Text = ""
        End If

        _finishingMaterialTextBox2.Enabled = _finishingMaterialCheckBox2_3.Checked
        _finishingMaterialLabel2.Enabled = _finishingMaterialTextBox2.Enabled

        If _finishingMaterialCheckBox2_3.Checked = False Then
            _finishingMaterialTextBox2.Text = ""
        End If

        _finishingMaterialTextBox3.Enabled = _finishingMaterialCheckBox3_3.Checked
        _finishingMaterialLabel3.Enabled = _finishingMaterialTextBox3.Enabled

        If _finishingMaterialCheckBox3_3.Checked = False Then
            _finishingMaterialTextBox3.Text = ""
        End If

        _finishingMaterialTextBox4.Enabled = _finishingMaterialCheckBox4_3.Checked
        _finishingMaterialLabel4.Enabled = _finishingMaterialTextBox4.Enabled

        If _finishingMaterialCheckBox4_3.Checked = False Then
            _finishingMaterialTextBox4.Text = ""
        End If

        ' Category 5 uses option 2 here, matching LoadData and SaveData.
        _finishingMaterialTextBox5.Enabled = _finishingMaterialCheckBox5_2.Checked
        _finishingMaterialLabel5.Enabled = _finishingMaterialTextBox5.Enabled

        If _finishingMaterialCheckBox5_2.Checked = False Then
            _finishingMaterialTextBox5.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Through this Handles clause, the credential number field is enabled or cleared together with
    ''' the check.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _credentialCheckBox.CheckedChanged
        RefreshEnableState()
    End Sub
End Class
End Namespace
