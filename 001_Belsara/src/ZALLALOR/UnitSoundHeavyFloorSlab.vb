' Provides one input sheet for heavy floor impact sound: the sheet captures a rank, then a floor
' structure, a construction method and a floor finishing material, and derives an equivalent slab
' thickness from a level-reduction value (ΔL) and an equivalent floor thickness. The constructor
' picks which data block of the parent document this sheet reads and writes, wires the check
' groups, and tags each construction method with its ΔL. Every checkbox, rank or text change leads
' to ReflectionRank, which shows or hides the block panels, or to CalcEquivSlabWidth, which
' recomputes the read-only slab thickness. LoadData and SaveData map the controls to document keys
' under the same data block key, and ErrorCheck compares the computed thickness against the
' selected rank.
Namespace ZALLALOR
Public Class UnitSoundHeavyFloorSlab
    Inherits UnitWorkPageSoundFormBase

    ''' <summary>
    ''' このシートの種別キーを表します。
    ''' </summary>
    Protected _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    ''' <summary>
    ''' このシートのデータブロック キーを表します。
    ''' </summary>
    Protected _dataBlockKey As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.None
    ''' <summary>
    ''' 親フォームを表します。
    ''' </summary>
    Protected _parentForm As UnitSoundHeavyFloor = Nothing
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on OnCheckGroupManager_CheckedChanged can re-run
    ''' the panel layout whenever the selected floor structure changes.
    ''' </summary>
    Private WithEvents _structureCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Holds construction method checkboxes 1 to 11; its CheckedItem's Tag supplies the ΔL shown in
    ''' _deltaLValueLabel.
    ''' </summary>
    Private WithEvents _constructionMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Records the rank value applied by the latest ReflectionRank run.
    ''' </summary>
    Private _lastRank As Integer = 0

    ''' <summary>
    ''' ΔL values stored in the construction method checkbox Tags; None (-1) is kept apart from Zero
    ''' so a method with no fixed ΔL shows "-" rather than "0".
    ''' </summary>
    Private Enum DeltaLValue
        None = -1
        Minus5 = -5
        Zero = 0
        Plus5 = +5
    End Enum


    ''' <summary>
    ''' Initializes a new instance of the <see cref="UnitSoundHeavyFloorSlab"/> class.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' インスタンスを初期化します
    ''' </summary>
    ''' <param name="root">utility Root object.</param>
    ''' <param name="parentForm">親フォームへの参照を設定</param>
    ''' <param name="typeKeyValue">タイプキーコード</param>
    Public Sub New(ByVal root As Root, ByVal parentForm As UnitSoundHeavyFloor, ByVal typeKeyValue As SoundDataBlockKeys)
        '' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The slab thickness is only ever written by CalcEquivSlabWidth or by LoadData, so the
        ' user cannot type in it.
        _slabWidthTextBox.ReadOnly = True
        _slabWidthTextBox.BackColor = Color.LightSkyBlue

        _root = root
        _parentForm = parentForm
        ' The document reference is captured once here; LoadData and SaveData cast this captured
        ' reference, not the parent's current one.
        _activeUnitDocument = _parentForm.ActiveUnitDocument
        _typeKey = typeKeyValue
        ' dataBlockKeyValueの値によって、ワークシートの見出しを設定します。
        Select Case _typeKey
            Case SoundDataBlockKeys.上階_最高
                _headerLabel1.Text = "上階界床 - 最高"
                _dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                _headerLabel1.Text = "上階界床 - 最低"
                _dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                _headerLabel1.Text = "下階界床 - 最高"
                _dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                _headerLabel1.Text = "下階界床 - 最低"
                _dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
            ' For any other key _dataBlockKey stays None and the heading keeps its designer text.
            Case Else
                ' この分岐に入ることは無い想定
        End Select

        ' 共通のコントロールデザイン設定を行います。
        InitializeControlDesignSettings(Me)

        ' 入力対象コントロールリストを作成します。
        _inputControls = New List(Of Control)
        _saveValues = New Dictionary(Of Control, Object)

        ' ランクグループコンボの設定を行います。
        With _rankGroupCheckBox
            ' Exclusive makes the rank group a single choice, which CheckedItem relies on
            ' everywhere below.
            .Exclusive = True
            .FixedColumnPitch = True
            ' Each rank's Tag is a minimum thickness that ErrorCheck compares against the computed
            ' slab thickness, and a Tag above zero is what lets ReflectionRank show the block
            ' panels.
            _inputControls.Add(.AddItem("27cm以上", 27))
            _inputControls.Add(.AddItem("20cm以上", 20))
            _inputControls.Add(.AddItem("15cm以上", 15))
            _inputControls.Add(.AddItem("11cm以上", 11))
            ' The "他" item uses -1 so ReflectionRank treats it like no rank (no block panels) and
            ' ErrorCheck skips the thickness comparison for it.
            _inputControls.Add(.AddItem("他", -1))
            ' One column per item lays all ranks out on a single row.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = 80
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' 床構造のグループマネージャを設定する
        _structureCheckGroupManager = New CheckGroupManager
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox1)
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox2)
        _structureCheckGroupManager.AddItem(_slabStructureCheckBox3)

        '-- 施工方法用チェックグループマネージャ作成とイベントハンドラ設定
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

        ' These Tags are read by RefreshDeltaL; for example, checking box 1 shows "+5" in the ΔL
        ' label.
        _constructionMethodCheckBox1.Tag = DeltaLValue.Plus5
        _constructionMethodCheckBox2.Tag = DeltaLValue.Plus5
        _constructionMethodCheckBox3.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox4.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox5.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox6.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox7.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox8.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox9.Tag = DeltaLValue.Zero
        _constructionMethodCheckBox10.Tag = DeltaLValue.Minus5
        ' Box 11 carries None because its ΔL is typed into _deltaLValueTextBox instead of being
        ' fixed.
        _constructionMethodCheckBox11.Tag = DeltaLValue.None

        '-- 床仕上げ材用チェックグループマネージャ作成とイベント追加
        _finishingMaterialCheckGroupManager = New CheckGroupManager
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox1)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox2)
        _finishingMaterialCheckGroupManager.AddItem(_finishingMaterialCheckBox3)

        '-- チェック状態が変化したときに表示を更新するイベント追加
        AddHandler _constructionMethodCheckBox11.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _finishingMaterialCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged


        '-- Tab オーダー設定
        InitializeTabIndex(_workareaPanel)

        ' With nothing checked yet, the rank is 0, so only the rank group stays visible until data
        ' is loaded or a rank is chosen.
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' ワークエリアパネルを取得します。
    ''' </summary>
    Public Overrides ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return Me._workareaPanel
        End Get
    End Property

    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return _typeKey
        End Get
    End Property

    ''' <summary>
    ''' 入力シート固有のエラーチェックを行います。
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ErrorCheck() As Boolean
        ' When the credential option is checked the thickness fields are not shown, so the
        ' comparison is skipped and the sheet passes.
        If _credentialCheckBox.Checked Then
            Return True
        End If

        ' ランク選択値とスラブ厚計算値との不整合チェック
        Dim lSelectedValue As Decimal = 0
        Dim lCalcValue As Decimal = 0

        ' With no rank checked, lSelectedValue stays 0 and the check below passes only if the
        ' computed value is not negative.
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing AndAlso _
            IsNumeric(Me._rankGroupCheckBox.CheckedItem.Tag) Then
            lSelectedValue = CType(Me._rankGroupCheckBox.CheckedItem.Tag, Decimal)
        End If

        ' An empty or non-numeric slab thickness counts as 0, so any positive rank then fails; for
        ' example rank 15 with an empty field gives 0 < 15.
        If Me._slabWidthTextBox.Text.Length > 0 AndAlso IsNumeric(Me._slabWidthTextBox.Text) Then
            lCalcValue = CType(Me._slabWidthTextBox.Text, Decimal)
        End If

        ' For example rank 20 with a computed 18.5 shows the warning and returns False, while 20.0
        ' or more passes; the "他" rank (-1) never fails here.
        If lSelectedValue >= 0 AndAlso lCalcValue < lSelectedValue Then
            MessageBox.Show("相当スラブ厚の計算値が選択値を下回っています。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' ドキュメントからシートデータをロードします。
    ''' </summary>
    Public Overrides Sub LoadData()
        ' Loading requires both the parent's active document and its DestGroup; otherwise only the
        ' layout is refreshed at the end.
        If Not _parentForm.ActiveUnitDocument Is Nothing AndAlso Not _parentForm.ActiveUnitDocument.DestGroup Is Nothing Then
            With CType(_activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)
                ' 等級
                Dim lRank As Integer = .GetIntValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                ' A stored rank of 0 is treated as "no rank saved" and leaves the rank group
                ' unchecked.
                If lRank <> 0 Then
                    ' Checking the found item raises the rank group's CheckedChanged, so the
                    ' panels are laid out again while the rest loads.
                    Dim lGroupCheckBox As CheckBox = Me._rankGroupCheckBox.FindItemByTag(lRank, True)
                    If lGroupCheckBox IsNot Nothing Then
                        lGroupCheckBox.Checked = True
                    End If
                End If
                ' 基準_衝撃音対策等級
                Me._roomNameTextBox.Text = (.GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級)))

                ' The credential path restores only the credential number and returns early, so
                ' ReflectionRank must be called here because the final call at the end of the
                ' method is skipped.
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                    Me._credentialCheckBox.Checked = True
                    Me._credentialTextBox.Text = (.GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号)))
                    ReflectionRank()
                    Exit Sub
                ' Floor structure checkbox 1 is restored from the 下階_該当なし key, and checkboxes 2
                ' and 3 from the two Offset_床構造 keys, matching how SaveData writes them.
                ElseIf .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.下階_該当なし)) Then
                    Me._slabStructureCheckBox1.Checked = True
                ElseIf .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ)) Then
                    Me._slabStructureCheckBox2.Checked = True
                ElseIf .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床構造_その他)) Then
                    Me._slabStructureCheckBox3.Checked = True
                End If

                ' Checking a construction method raises the group manager's CheckedChanged, which
                ' rewrites the ΔL label from the Tag; the stored ΔL loaded further down then
                ' overwrites that label.
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i)) Then
                    Me._constructionMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii)) Then
                    Me._constructionMethodCheckBox2.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造)) Then
                    Me._constructionMethodCheckBox3.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii)) Then
                    Me._constructionMethodCheckBox4.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii)) Then
                    Me._constructionMethodCheckBox5.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv)) Then
                    Me._constructionMethodCheckBox6.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v)) Then
                    Me._constructionMethodCheckBox7.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi)) Then
                    Me._constructionMethodCheckBox8.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック)) Then
                    Me._constructionMethodCheckBox9.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他)) Then
                    Me._constructionMethodCheckBox10.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) Then
                    Me._constructionMethodCheckBox11.Checked = True
                    If .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号)).Length > 0 Then
                        Me._constructionMethodCredentialTextBox.Text = _
                            .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号))
                    End If
                End If

                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1)) Then
                    Me._finishingMaterialCheckBox1.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他)) Then
                    Me._finishingMaterialCheckBox2.Checked = True
                End If
                If .GetBoolValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                    Me._finishingMaterialCheckBox3.Checked = True
                    Me._finishingMaterialCredentialTextBox.Text = _
                        .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号))
                End If

                ' The stored ΔL goes to the editable text box when either special-evaluation
                ' option is checked and to the fixed label otherwise, mirroring the choice in
                ' SaveData and CalcEquivSlabWidth.
                If Me._constructionMethodCheckBox11.Checked OrElse Me._finishingMaterialCheckBox3.Checked Then
                    Me._deltaLValueTextBox.Text = _
                        .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_レベル低減量))
                Else
                    Me._deltaLValueLabel.Text = _
                        .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_レベル低減量))
                End If
                ' Setting this text raises TextChanged, which recomputes the slab thickness; the
                ' stored thickness assigned next then replaces the computed one.
                Me._equivalenceWidthTextBox.Text = _
                    .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_床構造等価厚さ))
                Me._slabWidthTextBox.Text = _
                    .GetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚))

            End With
        End If
        ' Re-lays out the panels and, when the third block is visible, recomputes the slab
        ' thickness from the loaded ΔL and equivalent thickness.
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' シートデータをドキュメントに保存します。
    ''' </summary>
    Public Overrides Sub SaveData()
        If Not _parentForm.ActiveUnitDocument Is Nothing AndAlso Not _parentForm.ActiveUnitDocument.DestGroup Is Nothing Then
            With CType(_activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)
                ' 等級
                If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
                    ' The rank Tag is saved as text, so the "他" rank stores "-1"; with no rank
                    ' checked the key is not written.
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_等級), CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer).ToString)
                End If
                ' 基準_衝撃音対策等級
                .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級), Me._roomNameTextBox.Text)


                ' Only checked options are written, each as "True"; nothing is written for an
                ' unchecked box.
                If Me._credentialCheckBox.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.上階_該当なし), "True")
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号), Me._credentialTextBox.Text)
                    ' The credential path saves just the credential number and stops, so no
                    ' structure, method, finishing or thickness values are written in that case.
                    Exit Sub
                ElseIf Me._slabStructureCheckBox1.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.下階_該当なし), "True")
                ElseIf Me._slabStructureCheckBox2.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ), "True")
                ElseIf Me._slabStructureCheckBox3.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床構造_その他), "True")
                End If

                ' Construction methods are written one key per checkbox, so every checked box is
                ' stored.
                If Me._constructionMethodCheckBox1.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i), "True")
                End If
                If Me._constructionMethodCheckBox2.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii), "True")
                End If
                If Me._constructionMethodCheckBox3.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造), "True")
                End If
                If Me._constructionMethodCheckBox4.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii), "True")
                End If
                If Me._constructionMethodCheckBox5.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii), "True")
                End If
                If Me._constructionMethodCheckBox6.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv), "True")
                End If
                If Me._constructionMethodCheckBox7.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v), "True")
                End If
                If Me._constructionMethodCheckBox8.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi), "True")
                End If
                If Me._constructionMethodCheckBox9.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック), "True")
                End If
                If Me._constructionMethodCheckBox10.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他), "True")
                End If
                If Me._constructionMethodCheckBox11.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定), "True")
                    If Me._constructionMethodCredentialTextBox.Text.Length > 0 Then
                        .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号), _
                            Me._constructionMethodCredentialTextBox.Text)
                    End If
                End If

                If Me._finishingMaterialCheckBox1.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1), "True")
                End If
                If Me._finishingMaterialCheckBox2.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他), "True")
                End If
                If Me._finishingMaterialCheckBox3.Checked Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定), "True")
                    If Me._finishingMaterialCredentialTextBox.Text.Length > 0 Then
                        .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号), _
                            Me._finishingMaterialCredentialTextBox.Text)
                    End If
                End If

                ' ΔL is taken from the same control that LoadData fills, and only numeric text is
                ' written, so the "-" label is never saved.
                If Me._constructionMethodCheckBox11.Checked OrElse Me._finishingMaterialCheckBox3.Checked Then
                    If Me._deltaLValueTextBox.Text.Length > 0 AndAlso IsNumeric(Me._deltaLValueTextBox.Text) Then
                        .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_レベル低減量), Me._deltaLValueTextBox.Text)
                    End If
                Else
                    If Me._deltaLValueLabel.Text.Length > 0 AndAlso IsNumeric(Me._deltaLValueLabel.Text) Then
                        .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_レベル低減量), Me._deltaLValueLabel.Text)
                    End If
                End If
                ' Empty thickness texts are skipped so the document keeps no blank values for
                ' them.
                If Me._equivalenceWidthTextBox.Text.Length > 0 Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_床構造等価厚さ), _
                        Me._equivalenceWidthTextBox.Text)
                End If
                If Me._slabWidthTextBox.Text.Length > 0 Then
                    .SetValue(.GetDataKey(_dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚), _
                        Me._slabWidthTextBox.Text)
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Reflections the rank.
    ''' </summary>
    Private Sub ReflectionRank()
        ' The rank Tag decides which block panels are visible: a positive rank shows them, while 0
        ' (none checked) or -1 ("他") hides them all.
        Dim lSelectedRank As Integer = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            lSelectedRank = CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer)
        End If

        Dim lTopLocation As Integer
        Dim lVisibleControls As New List(Of Control)
        ' Panels are added in display order: the first block, then the second block unless
        ' credential is checked, then the third block once a floor structure is chosen.
        If lSelectedRank > 0 Then
            lVisibleControls.Add(Me._blockFirstPanel)

            ' With credential checked only the first block stays visible and the credential number
            ' becomes editable.
            If Me._credentialCheckBox.Checked Then
                Me._credentialTextBox.Enabled = True
            Else
                Me._credentialTextBox.Enabled = False

                lVisibleControls.Add(Me._blockSecondPanel)
                ' The third block (construction method, finishing and thickness) appears only
                ' after a floor structure has been picked.
                If Not Me._structureCheckGroupManager.CheckedItem Is Nothing Then
                    lVisibleControls.Add(Me._block3rdPanel)
                End If
            End If

        End If

        ' Layout is suspended and AutoScroll turned off while panels move, and the vertical scroll
        ' position is saved so the view does not jump when it is restored.
        Me._workareaPanel.SuspendLayout()
        Dim lScrollPos As Integer = Me._workareaPanel.VerticalScroll.Value
        Me._workareaPanel.AutoScroll = False
        '-- ワークエリアを再描画して、一旦ちらつきを抑える
        Me._workareaPanel.Refresh()
        ' Panels are stacked from just below the rank group; for example a group bottom of 40 with
        ' bottom margin 3 and a panel top margin of 3 places that panel at y = 46, and the next
        ' one starts at that panel's bottom plus its bottom margin.
        lTopLocation = Me._rankGroupCheckBox.Bottom + Me._rankGroupCheckBox.Margin.Bottom
        Dim c As Control
        For Each c In lVisibleControls
            c.Visible = True
            c.Location = New Drawing.Point(0, lTopLocation + c.Margin.Top)
            lTopLocation = c.Bottom + c.Margin.Bottom
        Next

        '-- lSelectedRank のパネルの表示を除いてブロックパネルを隠す
        Dim cc As Control
        For Each cc In Me._workareaPanel.Controls
            ' Any Panel whose name contains "_block" and is not in the visible list is hidden, so
            ' a new block panel must follow that naming to take part.
            If TypeOf cc Is Panel AndAlso cc.Name.IndexOf("_block") >= 0 AndAlso Not lVisibleControls.Contains(cc) Then
                cc.Visible = False
            End If
        Next

        ' Scrolling is re-enabled before the saved position is restored, because the scroll value
        ' is applied to the panel's scroll range.
        Me._workareaPanel.AutoScroll = True
        Me._workareaPanel.VerticalScroll.Value = lScrollPos
        Me._workareaPanel.HorizontalScroll.Value = 0
        Me._workareaPanel.ResumeLayout(True)
        _lastRank = lSelectedRank

        ' The third-block settings are refreshed only while that block is shown.
        If lVisibleControls.Contains(Me._block3rdPanel) Then
            Me._constructionMethodCredentialTextBox.Enabled = Me._constructionMethodCheckBox11.Checked
            Me._finishingMaterialCredentialTextBox.Enabled = Me._finishingMaterialCheckBox3.Checked
            ' A special-evaluation option means ΔL is typed by the user, so the text box replaces
            ' the fixed label; CalcEquivSlabWidth reads from whichever is active under the same
            ' condition.
            If Me._constructionMethodCheckBox11.Checked OrElse Me._finishingMaterialCheckBox3.Checked Then
                Me._deltaLValueTextBox.Visible = True
                Me._deltaLValueLabel.Visible = False
            Else
                Me._deltaLValueTextBox.Visible = False
                Me._deltaLValueLabel.Visible = True
            End If
            '-- _equivalenceWidthTextBox の値から相当スラブ厚を計算する
            CalcEquivSlabWidth()
        End If

    End Sub


    ''' <summary>
    ''' Picking a floor structure can reveal or hide the third block.
    ''' </summary>
    Private Sub OnCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _structureCheckGroupManager.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Attached in the constructor to construction method box 11 and finishing box 3 to switch the
    ''' ΔL input mode and credential fields.
    ''' </summary>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Changing the rank can show or hide every block panel.
    ''' </summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Handles both the equivalent thickness and the user-entered ΔL, so typing in either
    ''' recomputes the slab thickness at once.
    ''' </summary>
    Private Sub _equivalenceWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _equivalenceWidthTextBox.TextChanged, _deltaLValueTextBox.TextChanged
        CalcEquivSlabWidth()
    End Sub

    ''' <summary>
    ''' RefreshDeltaL runs first because CalcEquivSlabWidth reads the label it updates.
    ''' </summary>
    Private Sub _constructionMethodCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _constructionMethodCheckGroupManager.CheckedChanged
        RefreshDeltaL()
        CalcEquivSlabWidth()
    End Sub

    ''' <summary>
    ''' Computes slab thickness = equivalent thickness × 10^(ΔL/40) × 100, truncated to one decimal,
    ''' and writes it to the read-only slab thickness box.
    ''' </summary>
    Private Sub CalcEquivSlabWidth()
        Dim lDeltaLDecimal As Decimal = 0
        Dim lEquivWidthDecimal As Decimal = 0
        Dim lSlabWidthDecimal As Decimal = 0

        Dim lDeltaLText As String = ""
        ' ΔL comes from the text box when a special-evaluation option is checked and from the
        ' label otherwise.
        If Me._constructionMethodCheckBox11.Checked OrElse Me._finishingMaterialCheckBox3.Checked Then
            lDeltaLText = Me._deltaLValueTextBox.Text
        Else
            lDeltaLText = Me._deltaLValueLabel.Text
        End If
        ' A "-" label or any non-numeric text fails to parse and clears the result; a leading sign
        ' such as "+5" parses.
        If Decimal.TryParse(lDeltaLText, lDeltaLDecimal) AndAlso _
            Decimal.TryParse(Me._equivalenceWidthTextBox.Text, lEquivWidthDecimal) Then
            ' A ΔL of 1000 or more leaves the thickness at 0, which is then shown as "0.0".
            If lDeltaLDecimal < 1000 Then
                ' The 10 ^ operator yields a Double, hence CDec; multiplying by 1000, truncating
                ' and dividing by 10 keeps one decimal without rounding. For example 0.2 with ΔL 0
                ' gives 200 and so 20.0, with ΔL +5 gives 266.7 truncated to 266 and so 26.6, and
                ' with ΔL -5 gives 149.97 truncated to 149 and so 14.9.
                lSlabWidthDecimal = Math.Truncate(CDec(lEquivWidthDecimal * 10 ^ (lDeltaLDecimal / 40) * 100 * 10)) / 10
            End If
            ' The format adds thousands separators and always one decimal, e.g. 1234.5 becomes
            ' "1,234.5".
            Me._slabWidthTextBox.Text = lSlabWidthDecimal.ToString("###,##0.0")
        Else
            Me._slabWidthTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Translates the checked construction method's DeltaLValue Tag into the label text, using "-"
    ''' when nothing is checked or the method is None (box 11).
    ''' </summary>
    Private Sub RefreshDeltaL()
        Dim lStringDeltaL As String = "-"
        If Not Me._constructionMethodCheckGroupManager.CheckedItem Is Nothing Then
            ' DirectCast relies on every checkbox in this group having been given a DeltaLValue
            ' Tag in the constructor.
            Select Case DirectCast(Me._constructionMethodCheckGroupManager.CheckedItem.Tag, DeltaLValue)
                Case DeltaLValue.Minus5
                    lStringDeltaL = "-5"
                Case DeltaLValue.Zero
                    lStringDeltaL = "0"
                Case DeltaLValue.Plus5
                    lStringDeltaL = "+5"
            End Select
        End If
        ' Writing "-" here makes CalcEquivSlabWidth clear the slab thickness unless a special
        ' option switches ΔL to the text box.
        Me._deltaLValueLabel.Text = lStringDeltaL
    End Sub

    ''' <summary>
    ''' The credential option decides whether the second and third blocks are shown at all.
    ''' </summary>
    Private Sub _credentialCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _credentialCheckBox.CheckedChanged
        ReflectionRank()
    End Sub
End Class
End Namespace
