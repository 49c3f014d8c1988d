' Provides one work page for heavy-floor impact sound input, bound by its constructor to one of
' four data blocks (upper or lower floor, highest or lowest) whose block key prefixes every
' document read and write. The user picks a rank in the rank group, and ReflectionRank then shows
' or hides stacked block panels. Once a slab structure is chosen, ReflectionRank calls
' RefreshResult, which derives ΔL, the coefficient b, ΔLA and the rank-converted slab thickness
' from the checked boxes and the area and equivalent thickness entries. LoadData fills the
' controls with _dataLoading set, so the check events it raises do no layout or calculation until
' one final ReflectionRank. SaveData writes the control states back, and ErrorCheck tests the
' derived thickness against a minimum taken from the rank and ΔL.
Option Strict On
Option Explicit On 
Imports System.Windows.Forms
Imports Belsara.DocumentObjects
Imports Belsara.UserControlObjects
Imports System.ComponentModel

Namespace ZALLALOR
Public Class UnitSoundHeavyFloorRankToSlab
    Inherits ZALLALOR.UnitWorkPageSoundFormBase

    ''' <summary>
    ''' Selects which of the four blocks this page represents; the constructor maps it to
    ''' _dataBlockKey and to the header text.
    ''' </summary>
    Protected _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    ''' <summary>
    ''' Block key passed to every GetDataKey call together with an offset key. It stays None if the
    ''' constructor receives a type key outside the four handled cases.
    ''' </summary>
    Protected _dataBlockKey As DocumentUnitSoundHeavyFloorBlockKeys = DocumentUnitSoundHeavyFloorBlockKeys.None
    ''' <summary>
    ''' Owning form; its ActiveUnitDocument is read into _activeUnitDocument at construction and is
    ''' tested again before each load and save.
    ''' </summary>
    Protected _parentForm As UnitSoundHeavyFloor = Nothing

    ''' <summary>床構造チェックマネージャー</summary>
    Private WithEvents _structureCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Rank applied by the latest ReflectionRank pass, 0 when no rank is checked.
    ''' </summary>
    Dim _lastRank As Integer = 0
    ''' <summary>施工方法チェックマネージャー</summary>
    Private WithEvents _constructionMethodCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Groups the three finishing material boxes; no handler is attached to its own event, so the
    ''' third box is subscribed on its own in the constructor.
    ''' </summary>
    Private WithEvents _finishingMaterialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Groups the five boundary condition boxes. Its CheckedItem picks the coefficient b in
    ''' RefreshResult, and box 1 bypasses both the calculation and the thickness check in
    ''' ErrorCheck.
    ''' </summary>
    Private WithEvents _terminalBindingConditionCheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' True while LoadData copies stored values into the controls. ReflectionRank and RefreshResult
    ''' return at once while it is set, because each Checked = True assignment raises the change
    ''' events.
    ''' </summary>
    Private _dataLoading As Boolean = False

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds a page for one block: the type key selects the header and data block key, the rank
    ''' group is filled, the check box groups are formed, handlers are wired and an initial layout
    ''' pass runs.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal parentForm As UnitSoundHeavyFloor, ByVal typeKeyValue As SoundDataBlockKeys)
        MyBase.New()
        InitializeComponent()
        _root = root
        _parentForm = parentForm
        _activeUnitDocument = _parentForm.ActiveUnitDocument

        _typeKey = typeKeyValue
        ' Only the four listed keys are mapped; any other value leaves the header as designed and
        ' _dataBlockKey at None.
        Select Case _typeKey
            Case SoundDataBlockKeys.上階_最高
                Me._headerLabel1.Text = "上階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                Me._headerLabel1.Text = "上階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                Me._headerLabel1.Text = "下階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                Me._headerLabel1.Text = "下階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
        End Select
        InitializeControlDesignSettings(Me)
        _inputControls = New System.Collections.Generic.List(Of System.Windows.Forms.Control)
        _saveValues = New System.Collections.Generic.Dictionary(Of Control, Object)

        '等級：等級確定の選択
        With _rankGroupCheckBox
            ' Set exclusive so that CheckedItem can stand for the one chosen rank. Each item's tag
            ' is the rank number, 5 down to 1, which ReflectionRank, ErrorCheck and SaveData read
            ' back with CInt and LoadData matches with FindItemByTag.
            .Exclusive = True
            .FixedColumnPitch = True
            _inputControls.Add(.AddItem("等級５", 5))
            _inputControls.Add(.AddItem("等級４", 4))
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            ' One column per item puts all five ranks on a single row.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With
        ' Each manager gathers related boxes, so the code can ask a group for its CheckedItem and
        ' receive one CheckedChanged event per group.
        _structureCheckGroupManager = New CheckGroupManager
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox1)
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox2)

        _constructionMethodCheckGroupManager = New CheckGroupManager
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox1)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox2)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox3)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox4)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox5)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox6)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox7)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox8)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox9)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox10)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox11)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox12)
        _constructionMethodCheckGroupManager.AddItem(_constructionMethodCheckBox13)

        _finishingMaterialCheckGroupManager = New CheckGroupManager
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox1)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox2)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox3)

        _terminalBindingConditionCheckGroupManager = New CheckGroupManager
        _terminalBindingConditionCheckGroupManager.AddItem(_terminalBindingConditionCheckBox1)
        _terminalBindingConditionCheckGroupManager.AddItem(_terminalBindingConditionCheckBox2)
        _terminalBindingConditionCheckGroupManager.AddItem(_terminalBindingConditionCheckBox3)
        _terminalBindingConditionCheckGroupManager.AddItem(_terminalBindingConditionCheckBox4)
        _terminalBindingConditionCheckGroupManager.AddItem(_terminalBindingConditionCheckBox5)

        ' These four sources only affect which panels are shown and which credential boxes are
        ' enabled, so they go straight to ReflectionRank. The construction method and boundary
        ' condition managers are wired through Handles to constructionMethodCheck instead.
        AddHandler _rankGroupCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _structureCheckGroupManager.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        ' Only the third finishing box is subscribed here, because it alone enables a credential
        ' text box in ReflectionRank.
        AddHandler _finishingMaterialCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged

        InitializeTabIndex(_workAreaPanel)

        ' Clicks on top-level panels, and on group boxes directly inside them, move focus to the
        ' work area and so away from any text box being edited.
        For Each _control As Control In _workAreaPanel.Controls
            If TypeOf _control Is Panel Then
                AddHandler _control.Click, AddressOf PanelOrGroupBox_Click
                For Each _innerControl As Control In _control.Controls
                    If TypeOf _innerControl Is GroupBox Then
                        AddHandler _innerControl.Click, AddressOf PanelOrGroupBox_Click
                    End If
                Next
            End If
        Next
        ' No rank is checked yet, so this pass hides every block panel and leaves only the rank
        ' row.
        ReflectionRank()
    End Sub

#End Region

    Public Overrides ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return _typeKey
        End Get
    End Property

    ''' <summary>
    ''' Copies this block's stored values into the controls. Only true flags and stored text are
    ''' applied and no box is unchecked here, so a box that is already checked stays checked even if
    ''' its stored flag is false.
    ''' </summary>
    Public Overrides Sub LoadData()
        '室情報の読込処理を呼び出す
        _dataLoading = True
        ' Nothing is loaded when there is no active document or it has no destination group;
        ' ReflectionRank still runs at the end.
        If _parentForm.ActiveUnitDocument IsNot Nothing AndAlso Me._parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then
            Dim _doc As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor = CType(_activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)

            Dim _intValue As Integer = _doc.GetIntValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
            ' An Integer compared with Nothing is compared with 0, so a stored rank of 0 leaves
            ' every rank box unchecked. A value that matches no tag finds no box and is skipped as
            ' well.
            If _intValue <> Nothing Then
                Dim _check As CheckBox = Me._rankGroupCheckBox.FindItemByTag(_intValue, True)
                If _check IsNot Nothing Then
                    _check.Checked = True
                End If
            End If

            _roomNameTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))
            ' The credential number is read only when the credential flag is set.
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                Me._credentialCheckBox.Checked = True
                Me._isolationCredentialTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号))

            End If

            ' The two structure flags are read as alternatives; if both are stored, only the first
            ' box is checked.
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし)) Then
                Me._slabStructureCheckBox1.Checked = True
            ElseIf _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ)) Then
                Me._slabStructureCheckBox2.Checked = True
            End If

            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i)) Then
                Me._constructionMethodCheckBox1.Checked = True
            End If

            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii)) Then
                Me._constructionMethodCheckBox2.Checked = True
            End If

            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5)) Then
                Me._constructionMethodCheckBox11.Checked = True
                ' The credential number is copied only when it is non-empty, so an empty stored
                ' value keeps whatever the text box already held.
                If _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5_認定番号)).Length > 0 Then
                    _constructionMethodCredentialTextBox1.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5_認定番号))
                End If
            End If

            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造)) Then
                Me._constructionMethodCheckBox3.Checked = True
            End If

            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii)) Then
                Me._constructionMethodCheckBox4.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii)) Then
                Me._constructionMethodCheckBox5.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv)) Then
                Me._constructionMethodCheckBox6.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v)) Then
                Me._constructionMethodCheckBox7.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi)) Then
                Me._constructionMethodCheckBox8.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック)) Then
                Me._constructionMethodCheckBox9.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0)) Then
                Me._constructionMethodCheckBox12.Checked = True
                If _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0_認定番号)).Length > 0 Then
                    _constructionMethodCredentialTextBox2.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0_認定番号))
                End If
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他)) Then
                Me._constructionMethodCheckBox10.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5)) Then
                Me._constructionMethodCheckBox13.Checked = True
                If _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5_認定番号)).Length > 0 Then
                    _constructionMethodCredentialTextBox3.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5_認定番号))
                End If
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1)) Then
                Me._finishingMaterialCheckBox1.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他)) Then
                Me._finishingMaterialCheckBox2.Checked = True
            End If
            If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                Me._finishingMaterialCheckBox3.Checked = True
                Me._finishingMaterialCredentialTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号))
            End If

            ' Only inputs are loaded. Coefficient b, ΔLA and the result are recomputed by
            ' RefreshResult through the final ReflectionRank rather than read from the document.
            _roomAreaTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_受音室面積))
            For i As Integer = 1 To 5
                ' The five boundary condition flags use consecutive keys starting at 100: i = 1
                ' reads key 100 and checks _terminalBindingConditionCheckBox1, and i = 5 reads key
                ' 104 and checks box 5. The boxes are found by name under WorkAreaPanel, so
                ' renaming one affects this loop and its twin in SaveData.
                If _doc.GetBoolValue(_doc.GetDataKey(_dataBlockKey, CType(100 + i - 1, DocumentUnitSoundHeavyFloorKeys))) Then
                    GetCheckBoxByName("_terminalBindingConditionCheckBox" & i.ToString, WorkAreaPanel).Checked = True
                End If
            Next

            _equivalenceWidthTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_床構造等価厚さ))
            _deltaLTextBox.Text = _doc.GetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_レベル低減量ΔL))

        End If
        ' Cleared before the layout pass so that ReflectionRank and RefreshResult do their work.
        _dataLoading = False

        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Writes this block's control states into the active document. A flag is written as the string
    ''' "True" only for a checked box, and text only when it is non-empty, so nothing is written for
    ''' unchecked boxes or empty fields.
    ''' </summary>
    Public Overrides Sub SaveData()
        If _parentForm.ActiveUnitDocument IsNot Nothing AndAlso Me._parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then
            Dim _doc As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor = CType(_activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)

            If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
                ' The tag holds the rank number, so rank 4 is stored as "4", which is the form
                ' LoadData reads back with GetIntValue.
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級), CInt(_rankGroupCheckBox.CheckedItem.Tag).ToString())
            End If

            _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級), _roomNameTextBox.Text)
            If Me._credentialCheckBox.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし), "True")

                If Me._isolationCredentialTextBox.Text.Length > 0 Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号), Me._isolationCredentialTextBox.Text)
                End If
            End If

            ' Mirrors LoadData: the first structure box takes precedence when deciding which flag
            ' to write.
            If Me._slabStructureCheckBox1.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし), "True")
            ElseIf Me._slabStructureCheckBox2.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ), "True")
            End If

            If Me._constructionMethodCheckBox1.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i), "True")
            End If
            If Me._constructionMethodCheckBox2.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii), "True")
            End If
            If Me._constructionMethodCheckBox11.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5), "True")
                If Me._constructionMethodCredentialTextBox1.Text.Length > 0 Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5_認定番号), Me._constructionMethodCredentialTextBox1.Text)
                End If
            End If
            If Me._constructionMethodCheckBox3.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造), "True")
            End If
            If Me._constructionMethodCheckBox4.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii), "True")
            End If
            If Me._constructionMethodCheckBox5.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii), "True")
            End If
            If Me._constructionMethodCheckBox6.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv), "True")
            End If
            If Me._constructionMethodCheckBox7.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v), "True")
            End If
            If Me._constructionMethodCheckBox8.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi), "True")
            End If
            If Me._constructionMethodCheckBox9.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック), "True")
            End If
            If Me._constructionMethodCheckBox12.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0), "True")
                If Me._constructionMethodCredentialTextBox2.Text.Length > 0 Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0_認定番号), Me._constructionMethodCredentialTextBox2.Text)
                End If
            End If
            If Me._constructionMethodCheckBox10.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他), "True")
            End If
            If Me._constructionMethodCheckBox13.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5), "True")
                If Me._constructionMethodCredentialTextBox3.Text.Length > 0 Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5_認定番号), Me._constructionMethodCredentialTextBox3.Text)
                End If
            End If
            If Me._finishingMaterialCheckBox1.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1), "True")
            End If
            If Me._finishingMaterialCheckBox2.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他), "True")
            End If
            If Me._finishingMaterialCheckBox3.Checked Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定), "True")
                If Me._finishingMaterialCredentialTextBox.Text.Length > 0 Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号), Me._finishingMaterialCredentialTextBox.Text)
                End If
            End If

            If _roomAreaTextBox.Text.Length > 0 Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_受音室面積), _roomAreaTextBox.Text)
            End If

            ' Same key arithmetic as in LoadData: box i is saved under key 100 + i − 1.
            For i As Integer = 1 To 5
                If GetCheckBoxByName("_terminalBindingConditionCheckBox" & i.ToString, WorkAreaPanel).Checked Then
                    _doc.SetValue(_doc.GetDataKey(_dataBlockKey, CType(100 + i - 1, DocumentUnitSoundHeavyFloorKeys)), "True")
                End If
            Next
            If _coef_bTextBox.Text.Length > 0 Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_拘束条件補正係数), _coef_bTextBox.Text)
            End If
            If _equivalenceWidthTextBox.Text.Length > 0 Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_床構造等価厚さ), _equivalenceWidthTextBox.Text)
            End If
            ' ΔLA is saved from the Tag, which holds the full-precision Decimal rather than the
            ' text rounded to two places. RefreshResult sets the Tag to Nothing whenever ΔLA
            ' cannot be derived, so this guard writes nothing in that case.
            If Me._coef_DeltaLATextBox.Text.Length > 0 AndAlso Me._coef_DeltaLATextBox.Tag IsNot Nothing AndAlso IsNumeric(Me._coef_DeltaLATextBox.Tag.ToString()) Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_面積拘束効果ΔLA), _coef_DeltaLATextBox.Tag.ToString())
            End If
            If _deltaLTextBox.Text.Length > 0 Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_レベル低減量ΔL), _deltaLTextBox.Text)
            End If
            ' The slab thickness is stored the same way, from the unrounded Tag.
            If _resultTextBox.Text.Length > 0 AndAlso _resultTextBox.Tag IsNot Nothing AndAlso IsNumeric(_resultTextBox.Tag.ToString()) Then
                _doc.SetValue(_doc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_スラブ厚), _resultTextBox.Tag.ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the page may be accepted; otherwise it shows a warning box and returns
    ''' False. Checks apply only when a rank above 1 is chosen and the credential box is unchecked,
    ''' and every other state passes.
    ''' </summary>
    Public Overrides Function ErrorCheck() As Boolean
        Dim _caption As String = "設計内容入力エラー"
        Dim _message As String = ""
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            Dim _rank As Integer = CInt(_rankGroupCheckBox.CheckedItem.Tag)

            If _rank > 1 AndAlso Not Me._credentialCheckBox.Checked Then

                ' Boundary condition box 1 is accepted without a thickness, matching
                ' constructionMethodCheck, which disables the calculation inputs for that box.
                If Me._terminalBindingConditionCheckGroupManager.CheckedItem IsNot Nothing AndAlso _
                   Me._terminalBindingConditionCheckGroupManager.CheckedItem Is _terminalBindingConditionCheckBox1 Then
                    Return True
                End If
                ' RefreshResult leaves "－" here until the area, boundary condition and equivalent
                ' thickness are all usable, and IsNumeric rejects that text.
                If Me._resultTextBox.Text.Length = 0 OrElse _
                   Not IsNumeric(Me._resultTextBox.Text) Then
                    _message = "等級換算スラブ厚が算出されていません。" & ControlChars.CrLf & "設計内容を入力してください。"
                    MessageBox.Show(_message, _caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                ' ΔL is empty only when RefreshResult found no construction method checked.
                If Me._deltaLTextBox.Text = "" Then
                    If Me._constructionMethodCheckGroupManager.CheckedItem Is Nothing Then
                        _message = "施工方法を選択してください。"
                    End If
                    MessageBox.Show(_message, _caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If


                Dim _isTooShort As Boolean
                Dim _baseWidth As Decimal = 0D
                ' Minimum rank-converted slab thickness in millimetres, chosen by rank and ΔL.
                ' Each rank step and each ΔL step moves the value by 40 mm: rank 4 with ΔL "0"
                ' gives 180, and rank 5 with "-5" gives 260. Rank 2 with "+5" and any unlisted ΔL
                ' leave 0, meaning no minimum.
                Select Case _rank
                    Case 5
                        Select Case _deltaLTextBox.Text
                            Case "+5"
                                _baseWidth = 180D
                            Case "0"
                                _baseWidth = 220D
                            Case "-5"
                                _baseWidth = 260D
                        End Select
                    Case 4
                        Select Case _deltaLTextBox.Text
                            Case "+5"
                                _baseWidth = 140D
                            Case "0"
                                _baseWidth = 180D
                            Case "-5"
                                _baseWidth = 220D
                        End Select
                    Case 3
                        Select Case _deltaLTextBox.Text
                            Case "+5"
                                _baseWidth = 100D
                            Case "0"
                                _baseWidth = 140D
                            Case "-5"
                                _baseWidth = 180D
                        End Select
                    Case 2
                        Select Case _deltaLTextBox.Text
                            Case "+5"
                                'Nop
                            Case "0"
                                _baseWidth = 100D
                            Case "-5"
                                _baseWidth = 140D
                        End Select
                End Select
                ' A non-zero minimum switches the comparison on; the flag means the check applies,
                ' not that it failed.
                _isTooShort = (_baseWidth > 0D)

                ' The 260 mm minimum (rank 5, ΔL "-5") is enforced only when the second slab
                ' structure box is checked.
                If _baseWidth = 260D AndAlso Not Me._slabStructureCheckBox2.Checked Then
                    _isTooShort = False
                End If

                If _isTooShort Then
                    ' The comparison uses the displayed text, already rounded to two places. For
                    ' rank 4 with ΔL "0", a result of 175.3 is below 180 and the page is rejected,
                    ' while 180.0 passes.
                    Dim _width As Decimal = CDec(Me._resultTextBox.Text)
                    If _width < _baseWidth Then
                        _message = "等級換算スラブ厚が下限値(" & _baseWidth.ToString & "mm)未満です。" & ControlChars.CrLf & "設計内容を確認してください。"
                        MessageBox.Show(_message, _caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                End If

            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' Works out which block panels are visible from the current rank and check states, stacks the
    ''' visible ones below the rank row, and triggers RefreshResult once the third block is shown.
    ''' It is called from the constructor, after LoadData, and on every change of the rank,
    ''' structure, credential or third finishing box.
    ''' </summary>
    Private Sub ReflectionRank()
        '初期化中、読み込み中は処理を行わない
        If _dataLoading Then
            Exit Sub
        End If
        Dim _rank As Integer = 0
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            _rank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
        End If

        '表示ブロックリストを生成する
        Dim _panelList As New System.Collections.Generic.List(Of System.Windows.Forms.Control)
        ' Ranks 0 (none) and 1 show no block panels at all.
        If _rank > 1 Then

            _panelList.Add(_blockFirstPanel)

            _isolationCredentialTextBox.Enabled = Me._credentialCheckBox.Checked

            '特別評価方法認定でなければブロック2
            If Not Me._credentialCheckBox.Checked Then
                _panelList.Add(_blockSecondPanel)


                ' The third block appears only once a slab structure is selected, and only then
                ' are the credential boxes synced and the result recalculated.
                If _structureCheckGroupManager.CheckedItem IsNot Nothing Then

                    _panelList.Add(Me._block3rdPanel)
                    _constructionMethodCredentialTextBox1.Enabled = Me._constructionMethodCheckBox11.Checked
                    _constructionMethodCredentialTextBox2.Enabled = Me._constructionMethodCheckBox12.Checked
                    _constructionMethodCredentialTextBox3.Enabled = Me._constructionMethodCheckBox13.Checked
                    _finishingMaterialCredentialTextBox.Enabled = Me._finishingMaterialCheckBox3.Checked
                    RefreshResult()
                End If

            End If
        End If

        '表示更新の抑止
        _workAreaPanel.SuspendLayout()
        ' The scroll position is saved and AutoScroll is turned off so the panel does not jump
        ' while panels move; both are restored after the layout.
        Dim _scroll As Integer = Me._workAreaPanel.VerticalScroll.Value
        Me._workAreaPanel.AutoScroll = False
        Me._workAreaPanel.Refresh()


        '表示対象パネルの座標を設定する
        Dim _top As Integer = _rankGroupCheckBox.Bottom + _rankGroupCheckBox.Margin.Bottom
        For Each _view As System.Windows.Forms.Control In _panelList
            _view.Visible = True
            _view.Location = New System.Drawing.Point(0, _top + _view.Margin.Top)
            _top = _view.Bottom + _view.Margin.Bottom
        Next

        '表示しなくてよいパネルを非表示とする
        For Each _view As System.Windows.Forms.Control In Me._workAreaPanel.Controls
            ' Any panel whose name contains "_block" and is not in the list is hidden, so a new
            ' block panel must follow that naming to take part.
            If TypeOf _view Is Panel AndAlso _view.Name.IndexOf("_block") >= 0 AndAlso Not _panelList.Contains(_view) Then
                _view.Visible = False
            End If
        Next

        '表示更新の抑止解除
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.VerticalScroll.Value = _scroll
        Me._workAreaPanel.HorizontalScroll.Value = 0
        Me._workAreaPanel.ResumeLayout(True)

        ' Records the rank just applied.
        _lastRank = _rank
    End Sub

    ''' <summary>
    ''' フォーム上のCheckBoxコントロールのCheckedChanged時の処理。表示を更新します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ReflectionRank()
    End Sub

#Region "演算関連処理"
    ''' <summary>
    ''' Derives ΔL, coefficient b, ΔLA and the rank-converted slab thickness from the current inputs
    ''' and displays them. The outputs are first reset to "－" with their Tags cleared, so any value
    ''' that cannot be derived this time stays blank and SaveData skips it.
    ''' </summary>
    Private Sub RefreshResult()

        If _dataLoading Then
            Exit Sub
        End If

        _coef_aTextBox.Text = "5.4"
        _coef_bTextBox.Text = "－"
        _coef_DeltaLATextBox.Text = "－"
        _coef_DeltaLATextBox.Tag = Nothing
        _resultTextBox.Text = "－"
        _resultTextBox.Tag = Nothing
        ' 5.4 is both the displayed coefficient a and the multiplier of log10 of the area; 40 is
        ' the divisor in the exponent of the thickness formula.
        Const _RANK_VALUE As Decimal = 5.4D
        Const _ALPHA As Decimal = 40D
        Dim _coef_b As Decimal = 0D
        Dim _coef_area As Decimal = 0D
        Dim _width As Decimal = 0D
        Dim _DeltaLA As Decimal = 0D
        Dim _result As Decimal = 0D


        'パラメータ算出内容 
        If _constructionMethodCheckGroupManager.CheckedItem IsNot Nothing Then

            ' ΔL follows from the checked construction method: boxes 1, 2 and 11 give "+5", boxes
            ' 10 and 13 give "-5", every other box gives "0", and no selection clears it.
            ' ErrorCheck reads this text to pick its minimum.
            Select Case _constructionMethodCheckGroupManager.CheckedItem.Name
                Case _constructionMethodCheckBox1.Name, _constructionMethodCheckBox2.Name, _constructionMethodCheckBox11.Name
                    Me._deltaLTextBox.Text = "+5"
                Case _constructionMethodCheckBox10.Name, _constructionMethodCheckBox13.Name
                    Me._deltaLTextBox.Text = "-5"
                Case Else
                    Me._deltaLTextBox.Text = "0"
            End Select
        Else
            Me._deltaLTextBox.Text = ""
        End If
        Me._constructionMethodCredentialTextBox1.Enabled = Me._constructionMethodCheckBox11.Checked
        Me._constructionMethodCredentialTextBox2.Enabled = Me._constructionMethodCheckBox12.Checked
        Me._constructionMethodCredentialTextBox3.Enabled = Me._constructionMethodCheckBox13.Checked

        ' The TextChanged and LostFocus handlers blank any non-numeric entry, so non-empty text
        ' here has already passed IsNumeric.
        If Me._roomAreaTextBox.Text <> "" Then
            _coef_area = CDec(Me._roomAreaTextBox.Text.Trim())
        End If
        If Me._structureCheckGroupManager.CheckedItem IsNot Nothing AndAlso _
        Me._terminalBindingConditionCheckGroupManager.CheckedItem IsNot Nothing Then
            ' True when the first slab structure box is the selected one; it picks the first value
            ' of each pair below.
            Dim _structure As Boolean = (Me._structureCheckGroupManager.CheckedItem Is Me._slabStructureCheckBox1)
            ' Coefficient b comes from boundary condition boxes 2 to 5, using the first value for
            ' the first structure box and the second value otherwise; for example, box 3 with the
            ' second structure gives −2.26. Box 1 matches no case, so b stays 0 and neither ΔLA
            ' nor the result is computed.
            Select Case Me._terminalBindingConditionCheckGroupManager.CheckedItem.Name
                Case Me._terminalBindingConditionCheckBox2.Name
                    _coef_b = If(_structure, -2.36D, -1.36D)
                Case Me._terminalBindingConditionCheckBox3.Name
                    _coef_b = If(_structure, -3.66D, -2.26D)
                Case Me._terminalBindingConditionCheckBox4.Name
                    _coef_b = If(_structure, -4.56D, -2.96D)
                Case Me._terminalBindingConditionCheckBox5.Name
                    _coef_b = If(_structure, -3.26D, -2.96D)
            End Select
            If Me._terminalBindingConditionCheckGroupManager.CheckedItem IsNot Me._terminalBindingConditionCheckBox1 Then
                Me._coef_bTextBox.Text = _coef_b.ToString
            End If
        End If
        If _equivalenceWidthTextBox.TextLength > 0 Then
            _width = CDec(_equivalenceWidthTextBox.Text)
        End If
        If _coef_area > 0D AndAlso _coef_b <> 0D Then
            ' ΔLA = 5.4 × log10(S) + b, where S is the room area in square metres. For example, S
            ' = 10 with b = −2.36 (homogeneous slab, 1辺) gives 5.4 × 1 − 2.36 = 3.04. Log10 needs
            ' a positive area, and the check above already rules out zero and negative areas.
            _DeltaLA = _RANK_VALUE * CDec(Math.Log10(_coef_area)) + _coef_b
            Me._coef_DeltaLATextBox.Text = Math.Round(_DeltaLA, 2).ToString
            Me._coef_DeltaLATextBox.Tag = _DeltaLA
            ' The thickness is computed only when an equivalent thickness was entered, as
            ' thickness × 10^(−ΔLA / 40). With a thickness of 200 and ΔLA of 3.04, 10^(−0.076) ≈
            ' 0.8395, giving about 167.89. Without a thickness, ΔLA is still shown and the result
            ' stays "－".
            If _width <> 0D Then
                '結果計算
                _result = _width * CDec(10 ^ ((_DeltaLA * -1D) / _ALPHA))
                ' The text is rounded to two places, while the Tag keeps the full value for
                ' SaveData.
                Me._resultTextBox.Text = Math.Round(_result, 2).ToString
                Me._resultTextBox.Tag = _result
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles changes in both the construction method and the boundary condition groups. Boundary
    ''' condition box 1 disables the construction method, finishing, area and thickness group boxes,
    ''' and any other state re-enables them. The result is then recalculated.
    ''' </summary>
    Private Sub constructionMethodCheck(ByVal sender As Object, ByVal e As System.EventArgs) Handles _constructionMethodCheckGroupManager.CheckedChanged, _terminalBindingConditionCheckGroupManager.CheckedChanged
        Dim _noCheck As Boolean = Me._terminalBindingConditionCheckBox1.Checked
        Me._constructionMethodGroupBox.Enabled = Not _noCheck
        Me._finishingMaterialGroupBox.Enabled = Not _noCheck
        Me._roomAreaGroupBox.Enabled = Not _noCheck
        Me._equivalenceWidthGroupBox.Enabled = Not _noCheck
        RefreshResult()
    End Sub

    ''' <summary>
    ''' Runs on every change, so one non-numeric keystroke clears the whole entry: "12a" becomes
    ''' empty. Setting Text raises TextChanged again, and the empty text then passes.
    ''' </summary>
    Private Sub _textBox_input(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roomAreaTextBox.TextChanged, _equivalenceWidthTextBox.TextChanged
        Dim _textBox As TextBox = CType(sender, TextBox)
        '入力幅が1文字以上かつ数値交換出来ない場合は、Textを空にする
        If _textBox.Text.Length > 0 AndAlso Not IsNumeric(_textBox.Text) Then
            _textBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control and Shift+Enter to the previous one, following the
    ''' main window's tab order with wrap-around. Any other modifier counts as forward, and Handled
    ''' keeps the key from reaching the text box.
    ''' </summary>
    Private Sub _textBox_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _roomAreaTextBox.KeyDown, _equivalenceWidthTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim _forward As Boolean = (e.Modifiers <> Keys.Shift)
            _root.MainWindow.SelectNextControl(CType(sender, Control), _forward, True, True, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves a numeric entry, the value is rounded away from zero and the result is
    ''' recalculated. The area is rounded to two places (12.345 becomes 12.35) and the equivalent
    ''' thickness to one (180.25 becomes 180.3). Non-numeric text is cleared, and an empty box is
    ''' left as it is.
    ''' </summary>
    Private Sub _textBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roomAreaTextBox.LostFocus, _equivalenceWidthTextBox.LostFocus
        Dim _text As String = CType(sender, System.Windows.Forms.TextBox).Text
        If _text.Length > 0 Then
            If IsNumeric(_text) Then
                If sender Is Me._roomAreaTextBox Then
                    _roomAreaTextBox.Text = Math.Round(CDec(_text), 2, MidpointRounding.AwayFromZero).ToString
                End If
                If sender Is Me._equivalenceWidthTextBox Then
                    _equivalenceWidthTextBox.Text = Math.Round(CDec(_text), 1, MidpointRounding.AwayFromZero).ToString
                End If
                RefreshResult()
            Else
                CType(sender, System.Windows.Forms.TextBox).Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking empty panel space moves focus to the work area, which raises LostFocus on a text
    ''' box being edited and so rounds its value and refreshes the result.
    ''' </summary>
    Private Sub PanelOrGroupBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._workAreaPanel.Focus()
    End Sub

#End Region

End Class
End Namespace
