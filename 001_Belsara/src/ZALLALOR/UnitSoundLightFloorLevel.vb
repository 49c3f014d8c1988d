' Provides an edit panel for one of four floor blocks (upper or lower floor, highest or lowest) of
' a DocumentUnitSoundLightFloor document: a rank choice, a text value and four finishing-material
' rows, each with three sub-choices and a number field. The constructor maps the type key to a
' header and a document block key, then builds the rank group and five CheckGroupManagers.
' LoadData copies document values into the controls and SaveData writes them back, using the same
' block key and per-row key stride. ReflectionRank shows or hides the detail controls from the
' rank, and RefreshEnableState cascades enabling from the row choice down to the sub-choices and
' text boxes. Both run at the end of construction and again at the end of every load.
Imports Belsara
Imports Belsara.UserControlObjects

Namespace ZALLALOR
Public Class UnitSoundLightFloorLevel

#Region " フィールド定義 "

    ''' <summary>
    ''' Both keys start as None; a typeKeyValue outside the four handled cases leaves _dataBlockKey
    ''' at None and the header label unchanged.
    ''' </summary>
    Private _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    Private _dataBlockKey As DocumentObjects.DocumentUnitSoundLightFloorBlockKeys _
                                 = DocumentObjects.DocumentUnitSoundLightFloorBlockKeys.None

    ''' <summary>
    ''' LoadData and SaveData dereference this field without a null check, so they need an instance
    ''' built with the parameterized constructor.
    ''' </summary>
    Private _parentForm As UnitSoundLightFloor = Nothing

#End Region

    ''' <summary>
    ''' Leaves _parentForm and the input structures unset, so only designer use is served by this
    ''' overload.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public Sub New(ByVal root As Root, ByVal parentForm As UnitSoundLightFloor, _
                    ByVal typeKeyValue As SoundDataBlockKeys)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me._root = root
        Me._parentForm = parentForm
        ' The document reference is captured once here; LoadData and SaveData test the parent's
        ' current ActiveUnitDocument but read and write through this captured reference.
        Me._activeUnitDocument = Me._parentForm.ActiveUnitDocument
        Me._typeKey = typeKeyValue
        ' Each case sets the visible header and the document block key together, so the panel
        ' always writes to the block it is labelled with.
        Select Case Me._typeKey
            Case SoundDataBlockKeys.上階_最高
                Me._headerLabel1.Text = "上階界床 - 最高"
                Me._dataBlockKey = DocumentObjects.DocumentUnitSoundLightFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                Me._headerLabel1.Text = "上階界床 - 最低"
                Me._dataBlockKey = DocumentObjects.DocumentUnitSoundLightFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                Me._headerLabel1.Text = "下階界床 - 最高"
                Me._dataBlockKey = DocumentObjects.DocumentUnitSoundLightFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                Me._headerLabel1.Text = "下階界床 - 最低"
                Me._dataBlockKey = DocumentObjects.DocumentUnitSoundLightFloorBlockKeys.下階_最低
        End Select

        Me.InitializeControlDesignSettings(Me)

        '編集コントロールリストを生成
        Me._inputControls = New System.Collections.Generic.List(Of Control)
        Me._saveValues = New Dictionary(Of Control, Object)

        ' Each item's tag is the value stored in the document, e.g. choosing "25dB以上" saves "25".
        ' "他" uses -1 so it is non-zero (a real selection for LoadData) but not positive
        ' (ReflectionRank hides the details for it).
        With Me._rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("30dB以上", 30))
            _inputControls.Add(.AddItem("25dB以上", 25))
            _inputControls.Add(.AddItem("20dB以上", 20))
            _inputControls.Add(.AddItem("15dB以上", 15))
            _inputControls.Add(.AddItem("他", -1))

            ' MaxColumns equals the item count, 5 here, so adding an item also widens the group.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = 80
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With
        ' The first manager groups the four row boxes; managers 1 to 4 each group the three
        ' sub-choices of their row, with suffix _1 for 告示, _2 for 試験 and _3 for 特認, as LoadData
        ' and SaveData map them.
        _finishingMaterialCheckGroupManager = New CheckGroupManager
        _finishingMaterialCheckGroupManager.AddItem(Me._finishingMaterialCheckBox1)
        _finishingMaterialCheckGroupManager.AddItem(Me._finishingMaterialCheckBox2)
        _finishingMaterialCheckGroupManager.AddItem(Me._finishingMaterialCheckBox3)
        _finishingMaterialCheckGroupManager.AddItem(Me._finishingMaterialCheckBox4)
        _finishingMaterialCheckGroupManager1 = New CheckGroupManager
        _finishingMaterialCheckGroupManager1.AddItem(Me._finishingMaterialCheckBox1_1)
        _finishingMaterialCheckGroupManager1.AddItem(Me._finishingMaterialCheckBox1_2)
        _finishingMaterialCheckGroupManager1.AddItem(Me._finishingMaterialCheckBox1_3)
        _finishingMaterialCheckGroupManager2 = New CheckGroupManager
        _finishingMaterialCheckGroupManager2.AddItem(Me._finishingMaterialCheckBox2_1)
        _finishingMaterialCheckGroupManager2.AddItem(Me._finishingMaterialCheckBox2_2)
        _finishingMaterialCheckGroupManager2.AddItem(Me._finishingMaterialCheckBox2_3)
        _finishingMaterialCheckGroupManager3 = New CheckGroupManager
        _finishingMaterialCheckGroupManager3.AddItem(Me._finishingMaterialCheckBox3_1)
        _finishingMaterialCheckGroupManager3.AddItem(Me._finishingMaterialCheckBox3_2)
        _finishingMaterialCheckGroupManager3.AddItem(Me._finishingMaterialCheckBox3_3)
        _finishingMaterialCheckGroupManager4 = New CheckGroupManager
        _finishingMaterialCheckGroupManager4.AddItem(Me._finishingMaterialCheckBox4_1)
        _finishingMaterialCheckGroupManager4.AddItem(Me._finishingMaterialCheckBox4_2)
        _finishingMaterialCheckGroupManager4.AddItem(Me._finishingMaterialCheckBox4_3)

        ' Runs after every control exists so tab order covers the whole work area.
        Me.InitializeTabIndex(Me._workAreaPanel)

        ' With nothing checked yet, this hides the details and disables every sub-choice, so the
        ' panel opens in its empty state.
        Me.ReflectionRank()
        Me.RefreshEnableState()

    End Sub

    Public Overrides ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return Me._workAreaPanel
        End Get
    End Property

    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return Me._typeKey
        End Get
    End Property

    Public Overrides Sub LoadData()
        ' With no document or no DestGroup nothing is read, but the two refresh calls at the end
        ' still run.
        If Me._parentForm.ActiveUnitDocument IsNot Nothing AndAlso Me._parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then
            With CType(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundLightFloor)
                ' A stored 0 means no rank; a stored value matching no tag (say 10) finds no box
                ' and leaves the rank unselected.
                Dim rankValue As Integer = .GetIntValue(.GetDataKey(Me._dataBlockKey, _
                    Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_等級))
                If rankValue <> 0 Then
                    Dim checkBox As CheckBox = Me._rankGroupCheckBox.FindItemByTag(rankValue, True)
                    If checkBox IsNot Nothing Then
                        checkBox.Checked = True
                    End If
                End If
                ' The text box shows the 基準_衝撃音対策等級 value; SaveData writes it back to the same
                ' key.
                Me._roomNameTextBox.Text = .GetValue(.GetDataKey(Me._dataBlockKey, _
                    Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級))
                ' Each finishing-material row i (1 to 4) reads its keys at the Offset_ value plus
                ' (i - 1) * 10. For example, row 3's 告示 flag is at Offset_床仕上げ_構造区分1_告示 + 20. SaveData uses
                ' the same stride, so both loops must change together.
                For i As Integer = 1 To 4
                    ' Only true flags touch the controls; a false flag leaves a box as it already
                    ' is. Sub flags are read only when the row flag is true, and
                    ' RefreshEnableState at the end clears any sub selection whose row box is not
                    ' the master's checked item.
                    If .GetBoolValue(.GetDataKey(Me._dataBlockKey, _
                        CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys))) = True Then
                        ' The control is used without a null check, so a box with exactly this
                        ' name must exist in the work area.
                        Dim Checkli As CheckBox = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString, Me.WorkAreaPanel)
                        Checkli.Checked = True
                        If .GetBoolValue(.GetDataKey(Me._dataBlockKey, _
                            CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_告示, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys))) = True Then
                            Checkli = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_1", Me.WorkAreaPanel)
                            Checkli.Checked = True
                        End If
                        If .GetBoolValue(.GetDataKey(Me._dataBlockKey, _
                            CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_試験, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys))) = True Then
                            Checkli = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_2", Me.WorkAreaPanel)
                            Checkli.Checked = True
                        End If
                        If .GetBoolValue(.GetDataKey(Me._dataBlockKey, _
                            CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys))) = True Then
                            Checkli = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_3", Me.WorkAreaPanel)
                            Checkli.Checked = True
                            ' The certification number is loaded only for rows whose 特認 flag is
                            ' set, matching RefreshEnableState, which clears the box otherwise.
                            Dim Textli As TextBox = Me.GetTextBoxByName("_finishingMaterialTextBox" + i.ToString, Me.WorkAreaPanel)
                            Textli.Text = .GetValue(.GetDataKey(Me._dataBlockKey, _
                                CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_認定番号, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)))
                        End If
                    End If
                Next

            End With
        End If
        Me.ReflectionRank()
        Me.RefreshEnableState()
    End Sub

    Public Overrides Sub SaveData()
        If Me._parentForm.ActiveUnitDocument IsNot Nothing AndAlso Me._parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then
            With CType(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundLightFloor)
                ' With no rank checked, the stored rank is left untouched rather than reset.
                If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
                    .SetValue(.GetDataKey(Me._dataBlockKey, _
                        Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_等級), CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer).ToString)
                End If
                .SetValue(.GetDataKey(Me._dataBlockKey, _
                    Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級), Me._roomNameTextBox.Text)
                ' Only "True" is ever written; unchecked boxes leave their keys unwritten, so a
                ' flag set earlier in the document is not turned off here.
                For i As Integer = 1 To 4
                    Dim createli As CheckBox = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString, Me.WorkAreaPanel)
                    ' Sub flags are saved only for rows whose main box is checked, mirroring the
                    ' nesting in LoadData.
                    If createli.Checked = True Then
                        .SetValue(.GetDataKey(Me._dataBlockKey, _
                            CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)), "True")
                        Dim Checkli As CheckBox = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_1", Me.WorkAreaPanel)
                        If Checkli.Checked = True Then
                            .SetValue(.GetDataKey(Me._dataBlockKey, _
                                CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_告示, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)), "True")
                        End If
                        Checkli = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_2", Me.WorkAreaPanel)
                        If Checkli.Checked = True Then
                            .SetValue(.GetDataKey(Me._dataBlockKey, _
                                CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_試験, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)), "True")
                        End If
                        Checkli = Me.GetCheckBoxByName("_finishingMaterialCheckBox" + i.ToString + "_3", Me.WorkAreaPanel)
                        If Checkli.Checked = True Then
                            .SetValue(.GetDataKey(Me._dataBlockKey, _
                                CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)), "True")
                            Dim Textli As TextBox = Me.GetTextBoxByName("_finishingMaterialTextBox" + i.ToString, Me.WorkAreaPanel)
                            ' An empty number is not written, so the key keeps whatever value the
                            ' document already holds.
                            If Textli.Text.Length > 0 Then
                                .SetValue(.GetDataKey(Me._dataBlockKey, _
                                    CType(CType(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_認定番号, Integer) + (i - 1) * 10, Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys)), Textli.Text)
                            End If
                        End If
                    End If
                Next

            End With
        End If
    End Sub

    ''' <summary>
    ''' No selection gives 0, so the details show only for a positive tag. For example, "20dB以上"
    ''' shows them, while "他" (-1) hides them just like an empty choice. Hidden controls keep their
    ''' values, and SaveData writes them regardless of visibility.
    ''' </summary>
    Private Sub ReflectionRank()
        Dim checkedLevel As Integer = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            checkedLevel = CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer)
        End If
        Dim enable As Boolean = (checkedLevel > 0)
        ' Suspending layout lets the three visibility changes relayout the panel once, on
        ' ResumeLayout.
        Me.SuspendLayout()
        With Me
            ._roomNameTextBox.Visible = enable
            ._roomNameLabel.Visible = enable
            ._finishingMaterialGroupBox.Visible = enable
        End With
        Me.ResumeLayout(True)
    End Sub

    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        Me.ReflectionRank()
    End Sub

#Region "床仕上げ材"

    ''' <summary>
    ''' These fields are WithEvents so the single handler below can subscribe to all five managers.
    ''' </summary>
    Private WithEvents _finishingMaterialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager1 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager2 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager3 As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager4 As CheckGroupManager = Nothing

    ''' <summary>
    ''' Any change in any of the five groups reruns the whole enable cascade, so row, sub-choice and
    ''' text box states never drift apart.
    ''' </summary>
    Private Sub FinishingMaterialCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) _
    Handles _finishingMaterialCheckGroupManager.CheckedChanged _
    , _finishingMaterialCheckGroupManager1.CheckedChanged _
    , _finishingMaterialCheckGroupManager2.CheckedChanged _
    , _finishingMaterialCheckGroupManager3.CheckedChanged _
    , _finishingMaterialCheckGroupManager4.CheckedChanged
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Enables row i's three sub-choices only when row box i is the master manager's CheckedItem,
    ''' then clears each disabled row's sub group and empties each number field whose 特認 box is
    ''' unchecked. For example, with row 2 chosen, boxes 2_1 to 2_3 enable, rows 1, 3 and 4 lose
    ''' their sub selections, and text box 2 stays editable only if 2_3 is checked.
    ''' </summary>
    Private Sub RefreshEnableState()
        If Me._finishingMaterialCheckGroupManager.CheckedItem IsNot Nothing Then
            ' _1 is the reference for each row; _2 and _3 copy its state, which the clearing step
            ' below relies on.
            Me._finishingMaterialCheckBox1_1.Enabled = (Me._finishingMaterialCheckGroupManager.CheckedItem Is Me._finishingMaterialCheckBox1)
            Me._finishingMaterialCheckBox1_2.Enabled = Me._finishingMaterialCheckBox1_1.Enabled
            Me._finishingMaterialCheckBox1_3.Enabled = Me._finishingMaterialCheckBox1_1.Enabled
            Me._finishingMaterialCheckBox2_1.Enabled = (Me._finishingMaterialCheckGroupManager.CheckedItem Is Me._finishingMaterialCheckBox2)
            Me._finishingMaterialCheckBox2_2.Enabled = Me._finishingMaterialCheckBox2_1.Enabled
            Me._finishingMaterialCheckBox2_3.Enabled = Me._finishingMaterialCheckBox2_1.Enabled
            Me._finishingMaterialCheckBox3_1.Enabled = (Me._finishingMaterialCheckGroupManager.CheckedItem Is Me._finishingMaterialCheckBox3)
            Me._finishingMaterialCheckBox3_2.Enabled = Me._finishingMaterialCheckBox3_1.Enabled
            Me._finishingMaterialCheckBox3_3.Enabled = Me._finishingMaterialCheckBox3_1.Enabled
            Me._finishingMaterialCheckBox4_1.Enabled = (Me._finishingMaterialCheckGroupManager.CheckedItem Is Me._finishingMaterialCheckBox4)
            Me._finishingMaterialCheckBox4_2.Enabled = Me._finishingMaterialCheckBox4_1.Enabled
            Me._finishingMaterialCheckBox4_3.Enabled = Me._finishingMaterialCheckBox4_1.Enabled
        Else
            Me._finishingMaterialCheckBox1_1.Enabled = False
            Me._finishingMaterialCheckBox1_2.Enabled = False
            Me._finishingMaterialCheckBox1_3.Enabled = False
            Me._finishingMaterialCheckBox2_1.Enabled = False
            Me._finishingMaterialCheckBox2_2.Enabled = False
            Me._finishingMaterialCheckBox2_3.Enabled = False
            Me._finishingMaterialCheckBox3_1.Enabled = False
            Me._finishingMaterialCheckBox3_2.Enabled = False
            Me._finishingMaterialCheckBox3_3.Enabled = False
            Me._finishingMaterialCheckBox4_1.Enabled = False
            Me._finishingMaterialCheckBox4_2.Enabled = False
            Me._finishingMaterialCheckBox4_3.Enabled = False
        End If
        ' Testing _1 alone is enough because _2 and _3 of the same row were just given the same
        ' Enabled value.
        If Me._finishingMaterialCheckBox1_1.Enabled = False Then
            Me._finishingMaterialCheckGroupManager1.CheckedItem = Nothing
        End If
        If Me._finishingMaterialCheckBox2_1.Enabled = False Then
            Me._finishingMaterialCheckGroupManager2.CheckedItem = Nothing
        End If
        If Me._finishingMaterialCheckBox3_1.Enabled = False Then
            Me._finishingMaterialCheckGroupManager3.CheckedItem = Nothing
        End If
        If Me._finishingMaterialCheckBox4_1.Enabled = False Then
            Me._finishingMaterialCheckGroupManager4.CheckedItem = Nothing
        End If


        ' The label follows its text box, and clearing the text when 特認 is off means SaveData's
        ' empty check skips the number.
        Me._finishingMaterialTextBox1.Enabled = Me._finishingMaterialCheckBox1_3.Checked
        Me._finishingMaterialLabel1.Enabled = Me._finishingMaterialTextBox1.Enabled
        If Me._finishingMaterialCheckBox1_3.Checked = False Then
            Me._finishingMaterialTextBox1.Text = ""
        End If

        'テキストボックス２
        Me._finishingMaterialTextBox2.Enabled = Me._finishingMaterialCheckBox2_3.Checked
        Me._finishingMaterialLabel2.Enabled = Me._finishingMaterialTextBox2.Enabled
        If Me._finishingMaterialCheckBox2_3.Checked = False Then
            Me._finishingMaterialTextBox2.Text = ""
        End If

        'テキストボックス３
        Me._finishingMaterialTextBox3.Enabled = Me._finishingMaterialCheckBox3_3.Checked
        Me._finishingMaterialLabel3.Enabled = Me._finishingMaterialTextBox3.Enabled
        If Me._finishingMaterialCheckBox3_3.Checked = False Then
            Me._finishingMaterialTextBox3.Text = ""
        End If

        ' Row 4 follows the same rule as rows 1 to 3: enabled and kept only while 4_3 is checked.
        Me._finishingMaterialTextBox4.Enabled = Me._finishingMaterialCheckBox4_3.Checked
        Me._finishingMaterialLabel4.Enabled = Me._finishingMaterialTextBox4.Enabled
        If Me._finishingMaterialCheckBox4_3.Checked = False Then
            Me._finishingMaterialTextBox4.Text = ""
        End If


    End Sub

#End Region

End Class
End Namespace
