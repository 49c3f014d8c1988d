' Edits one block of heavy-floor impact sound data in a unit document. The constructor picks the
' block from the type key, builds the rank selector and the check groups, and lays out the page.
' LoadData reads each stored flag and text through GetDataKey(_dataBlockKey, offset) into the
' controls. SaveData writes checked states back as "True" strings through the same keys.
' ReflectionRank decides which _block panels are visible and stacks them below the rank selector;
' it runs after construction, after loading, and whenever the rank, the structure group or a
' credential check box changes. RefreshSlabStructure relabels and clears the equivalence-width and
' room-area boxes, so stored selections must be loaded after the slab structure is set.
Imports Belsara.DocumentObjects
Imports ZALLALOR

Namespace ZALLALOR
''' <summary>
''' Form page bound to one of four data blocks. The same width and room-area check boxes are read
''' and written with two different index mappings, depending on which slab structure box is checked.
''' </summary>
Public Class UnitSoundHeavyFloorPulseSound
    Inherits UnitWorkPageSoundFormBase

    '' 設定値チェックのためのコントロール
    Private WithEvents _structureCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Rank tag recorded at the end of each ReflectionRank call; it is 0 when no rank is selected.
    ''' </summary>
    Private _lastRank As Integer = 0
    ''' <summary>
    ''' Each group's Items.Count bounds the load and save loops, and its CheckedItem drives the
    ''' void-slab save. Only the structure group's CheckedChanged is handled in this class.
    ''' </summary>
    Private WithEvents _constructionMethodCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _finishingMaterialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _equivalenceWidthCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _roomAreaCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _terminalBindingConditionCheckGroupManager As CheckGroupManager = Nothing

    '' データブロックのタイププロパティ
    Protected _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    ''' <summary>
    ''' Block key passed to every GetDataKey call. It stays None if the constructor receives a type
    ''' key other than the four handled cases.
    ''' </summary>
    Protected _dataBlockKey As DocumentUnitSoundHeavyFloorBlockKeys = DocumentUnitSoundHeavyFloorBlockKeys.None

    '' 親フォーム
    Protected _parentForm As UnitSoundHeavyFloor = Nothing

    ''' <summary>
    ''' Parameterless constructor for the designer. It leaves the parent form and block keys unset,
    ''' and LoadData and SaveData both dereference the parent form, so they need the other
    ''' constructor.
    ''' </summary>
    Public Sub New()
        ' デザイナ必須この呼び出しを変更しないでください。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' The parent form must be non-null because its ActiveUnitDocument is read here. That document
    ''' is captured once and later cast by LoadData and SaveData.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal parentForm As UnitSoundHeavyFloor, ByVal typeKeyValue As SoundDataBlockKeys)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _root = root
        _parentForm = parentForm
        _activeUnitDocument = _parentForm.ActiveUnitDocument

        ' 時点区分の指定によりプロパティを設定する
        _typeKey = typeKeyValue
        ' Each upper/lower, highest/lowest case sets both the header caption and the matching
        ' document block key, so one page class serves four blocks.
        Select Case _typeKey
            Case SoundDataBlockKeys.上階_最高
                _headerLabel1.Text = "上階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                _headerLabel1.Text = "上階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                _headerLabel1.Text = "下階界床 - 最高"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                _headerLabel1.Text = "下階界床 - 最低"
                _dataBlockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
        End Select

        '' コントロールの初期設定を行う
        InitializeControlDesignSettings(Me)

        '_inputControls
        _inputControls = New List(Of Control)
        '_saveValues
        _saveValues = New Dictionary(Of Control, Object)

        With _rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True

            'タグにランクの値を入れておく
            _inputControls.Add(.AddItem("等級５", 5))
            ' Items are added from rank 5 down to 1. Each tag holds the integer rank that SaveData
            ' stores and LoadData searches for with FindItemByTag.
            _inputControls.Add(.AddItem("等級４", 4))
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))

            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With


        '***************************
        '床構造
        _structureCheckGroupManager = New CheckGroupManager()
        ' Only this manager's CheckedChanged is handled, so choosing or clearing a slab structure
        ' re-runs ReflectionRank to show or hide the third block panel.
        With _structureCheckGroupManager
            .AddItem(_slabStructureCheckBox1)
            .AddItem(_slabStructureCheckBox2)
        End With

        _constructionMethodCheckGroupManager = New CheckGroupManager()
        With _constructionMethodCheckGroupManager
            .AddItem(_constructionMethodCheckBox1)
            .AddItem(_constructionMethodCheckBox2)
            .AddItem(_constructionMethodCheckBox3)
            .AddItem(_constructionMethodCheckBox4)
            .AddItem(_constructionMethodCheckBox5)
            .AddItem(_constructionMethodCheckBox6)
            .AddItem(_constructionMethodCheckBox7)
            .AddItem(_constructionMethodCheckBox8)
            .AddItem(_constructionMethodCheckBox9)
            .AddItem(_constructionMethodCheckBox10)
            .AddItem(_constructionMethodCheckBox11)
        End With

        _finishingMaterialCheckGroupManager = New CheckGroupManager()
        With _finishingMaterialCheckGroupManager
            .AddItem(_finishingMaterialCheckBox1)
            .AddItem(_finishingMaterialCheckBox2)
            .AddItem(_finishingMaterialCheckBox3)
        End With

        _equivalenceWidthCheckGroupManager = New CheckGroupManager()
        With _equivalenceWidthCheckGroupManager
            .AddItem(_equivalenceWidthCheckBox1)
            .AddItem(_equivalenceWidthCheckBox2)
            .AddItem(_equivalenceWidthCheckBox3)
            .AddItem(_equivalenceWidthCheckBox4)
            .AddItem(_equivalenceWidthCheckBox5)
            .AddItem(_equivalenceWidthCheckBox6)
            .AddItem(_equivalenceWidthCheckBox7)
            .AddItem(_equivalenceWidthCheckBox8)
            .AddItem(_equivalenceWidthCheckBox9)
        End With

        _roomAreaCheckGroupManager = New CheckGroupManager()
        With _roomAreaCheckGroupManager
            .AddItem(_roomAreaCheckBox1)
            .AddItem(_roomAreaCheckBox2)
            .AddItem(_roomAreaCheckBox3)
            .AddItem(_roomAreaCheckBox4)
            .AddItem(_roomAreaCheckBox5)
            .AddItem(_roomAreaCheckBox6)
            .AddItem(_roomAreaCheckBox7)
            .AddItem(_roomAreaCheckBox8)
            .AddItem(_roomAreaCheckBox9)
            .AddItem(_roomAreaCheckBox10)
            .AddItem(_roomAreaCheckBox11)
            .AddItem(_roomAreaCheckBox12)
        End With

        _terminalBindingConditionCheckGroupManager = New CheckGroupManager()
        With _terminalBindingConditionCheckGroupManager
            .AddItem(_terminalBindingConditionCheckBox1)
            .AddItem(_terminalBindingConditionCheckBox2)
            .AddItem(_terminalBindingConditionCheckBox3)
            .AddItem(_terminalBindingConditionCheckBox4)
            .AddItem(_terminalBindingConditionCheckBox5)
        End With

        ' Each of these three boxes enables a credential-number text box. Their shared handler
        ' re-runs ReflectionRank, which is where that Enabled state is set.
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _constructionMethodCheckBox11.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _finishingMaterialCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged

        '' タブインデックスを初期化する
        InitializeTabIndex(_workAreaPanel)

        '配置設定
        ReflectionRank()

    End Sub

    ' 作業領域パネルを返すメソッド
    Public Overrides ReadOnly Property WorkAreaPanel() As System.Windows.Forms.Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    ' データブロックのタイプを返すメソッド
    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return _typeKey
        End Get
    End Property

    ''' <summary>
    ''' Loads only when the parent has an active document with a DestGroup; otherwise it just
    ''' re-runs ReflectionRank. It only ever sets boxes to checked, so a box that is already checked
    ''' stays checked when its stored flag is false.
    ''' </summary>
    Public Overrides Sub LoadData()
        '' ドキュメントが存在する場合のみ読み込む
        If _parentForm.ActiveUnitDocument IsNot Nothing AndAlso _parentForm.ActiveUnitDocument.DestGroup IsNot Nothing Then

            ' DirectCast throws InvalidCastException if the captured document is not a
            ' DocumentUnitSoundHeavyFloor.
            Dim udoc As DocumentUnitSoundHeavyFloor = DirectCast(_activeUnitDocument, DocumentUnitSoundHeavyFloor)

            'ランク
            Dim rank As Integer = udoc.GetIntValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
            ' A stored rank of 0 leaves every rank item unchecked. The Nothing check covers a
            ' stored value that matches no item's tag.
            If rank <> 0 Then
                Dim c As CheckBox = _rankGroupCheckBox.FindItemByTag(rank, True)
                If c IsNot Nothing Then
                    c.Checked = True
                End If
            End If

            '基準_衝撃音対策等級
            _roomNameTextBox.Text = udoc.GetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))

            '上階_該当なし
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) = True Then
                ' Checking this box fires OnCheckBox_CheckedChanged, which re-runs ReflectionRank.
                ' The credential number is only read when the flag is set.
                _credentialCheckBox.Checked = True
                '認定番号の設定
                _isolationCredentialTextBox.Text = udoc.GetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号))
            End If

            '下階_該当なし
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし)) = True Then
                ' The slab structure must be set before the width and area boxes below. Checking
                ' either slab box fires RefreshSlabStructure, which relabels and unchecks every
                ' width and area box. If both flags are stored, 下階_該当なし takes priority.
                _slabStructureCheckBox1.Checked = True
            ElseIf udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ)) = True Then
                _slabStructureCheckBox2.Checked = True
            End If

            '施工方法
            '乾式二重床遮音構造
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i)) = True Then
                _constructionMethodCheckBox1.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii)) = True Then
                _constructionMethodCheckBox2.Checked = True
            End If
            '直接床構造
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造)) = True Then
                _constructionMethodCheckBox3.Checked = True
            End If
            '乾式二重床遮音構造
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii)) = True Then
                _constructionMethodCheckBox4.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii)) = True Then
                _constructionMethodCheckBox5.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv)) = True Then
                _constructionMethodCheckBox6.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v)) = True Then
                _constructionMethodCheckBox7.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi)) = True Then
                _constructionMethodCheckBox8.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック)) = True Then
                _constructionMethodCheckBox9.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他)) = True Then
                _constructionMethodCheckBox10.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) = True Then
                _constructionMethodCheckBox11.Checked = True
                ' The number is copied only when it is non-empty, so an empty stored value leaves
                ' the text box as it was.
                If udoc.GetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号)).Length > 0 Then
                    _constructionMethodCredentialTextBox.Text = udoc.GetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号))
                End If
            End If

            '床仕上げ材

            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1)) = True Then
                _finishingMaterialCheckBox1.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他)) = True Then
                _finishingMaterialCheckBox2.Checked = True
            End If
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) = True Then
                _finishingMaterialCheckBox3.Checked = True
                _finishingMaterialCredentialTextBox.Text = udoc.GetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号))
            End If

            '下階_該当なし
            If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし)) = True Then
                '等価厚さ
                For i As Integer = 1 To _equivalenceWidthCheckGroupManager.Items.Count
                    ' With slab box 1 the mapping is direct: box i reads key 項目1 + i - 1, so nine
                    ' boxes cover 項目1 to 項目9. This arithmetic relies on those enum members being
                    ' consecutive.
                    If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys))) = True Then
                        ' GetCheckBoxByName finds each box by its designer name, so the names must
                        ' keep the prefix-plus-index pattern built here.
                        GetCheckBoxByName("_equivalenceWidthCheckBox" & i.ToString(), WorkAreaPanel).Checked = True
                    End If
                Next

                '受音室面積
                For i As Integer = 1 To _roomAreaCheckGroupManager.Items.Count
                    ' The same direct mapping applies to the twelve room-area boxes: box i reads
                    ' 項目i.
                    If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys))) = True Then
                        GetCheckBoxByName("_roomAreaCheckBox" & i.ToString(), WorkAreaPanel).Checked = True
                    End If
                Next

                '床構造_ボイドスラブ
            ElseIf udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ)) = True Then
                '等価厚さ(以上)

                '8-20となる条件を調べる(矩形の項目ではない)
                Dim targetKey As DocumentUnitSoundHeavyFloorKeys = DocumentUnitSoundHeavyFloorKeys.None
                ' searchIndex stays -1 when no width flag is set; the Select below then checks
                ' nothing.
                Dim searchIndex As Integer = -1
                Dim i As Integer = 0
                ' Scans 項目1 to 項目9 (i = 0 to 8) and stops at the first set flag, so only one width
                ' is restored even if several were stored.
                Do
                    targetKey = CType(DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目1 + i, DocumentUnitSoundHeavyFloorKeys)
                    If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, targetKey)) = True Then
                        searchIndex = i + 1
                        Exit Do
                    End If
                    i = i + 1
                Loop Until i > 8

                '検索して条件を返す
                Select Case searchIndex
                    ' For the void slab, 項目1 to 項目7 are shown on boxes 3 to 9, and 項目8 and 項目9 on
                    ' boxes 1 and 2. Example: if 項目3 is set, then i = 2 and searchIndex = 3, so
                    ' box 5 is checked; SaveData maps box 5 back to 項目3.
                    Case 1, 2, 3, 4, 5, 6, 7
                        '8-20以外の場合
                        GetCheckBoxByName("_equivalenceWidthCheckBox" & CStr(searchIndex + 2), WorkAreaPanel).Checked = True
                    Case 8
                        _equivalenceWidthCheckBox1.Checked = True
                    Case 9
                        _equivalenceWidthCheckBox2.Checked = True
                End Select

                '''''受音室面積(矩形項目のみ選択可能)
                '矩形でない場合は、相当する面積に近いと認められる「以上」または「以下」を選択
                If True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目1)) Then
                    ' Void-slab room-area keys map in a fixed order: 項目1-4 to boxes 2-5, 項目5 and 6
                    ' to boxes 10 and 11, 項目7 to box 1, and 項目8-10 to boxes 7-9. 項目11 and 項目12 are
                    ' matched but check nothing, and boxes 6 and 12 are hidden in this mode. The
                    ' first set flag wins.
                    _roomAreaCheckBox2.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目2)) Then
                    _roomAreaCheckBox3.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目3)) Then
                    _roomAreaCheckBox4.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目4)) Then
                    _roomAreaCheckBox5.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目5)) Then
                    _roomAreaCheckBox10.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目6)) Then
                    _roomAreaCheckBox11.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目7)) Then
                    _roomAreaCheckBox1.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目8)) Then
                    _roomAreaCheckBox7.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目9)) Then
                    _roomAreaCheckBox8.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目10)) Then
                    _roomAreaCheckBox9.Checked = True
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目11)) Then
                ElseIf True = udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目12)) Then
                End If
            End If

            ''端部拘束条件
            For i As Integer = 1 To _terminalBindingConditionCheckGroupManager.Items.Count
                ' End restraint conditions use the direct mapping whatever the slab structure: box
                ' i reads 項目i.
                If udoc.GetBoolValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys))) = True Then
                    GetCheckBoxByName("_terminalBindingConditionCheckBox" & i.ToString(), WorkAreaPanel).Checked = True
                End If
            Next

        End If

        ' Runs even when nothing was loaded, so the panel layout matches the current rank.
        ReflectionRank()

    End Sub

    ''' <summary>
    ''' Only writes keys. Unchecked boxes and empty text boxes write nothing, so a key already set
    ''' in the document keeps its old value. Skips everything unless the parent has an active
    ''' document with a DestGroup.
    ''' </summary>
    Public Overrides Sub SaveData()
        '' ドキュメントが存在しない場合は終了する
        If _parentForm.ActiveUnitDocument Is Nothing Then Exit Sub
        If _parentForm.ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub

        Dim udoc As DocumentUnitSoundHeavyFloor = DirectCast(_activeUnitDocument, DocumentUnitSoundHeavyFloor)

        'ランク
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            ' Stores the checked item's tag as a decimal string; for example, rank 3 becomes "3".
            ' With no rank checked, the key is not written.
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級), CInt(_rankGroupCheckBox.CheckedItem.Tag).ToString())
        End If

        '基準_衝撃音対策等級
        udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級), _roomNameTextBox.Text)

        '上階_該当なし
        If _credentialCheckBox.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし), "True")
            If _isolationCredentialTextBox.Text.Length > 0 Then
                udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号), _isolationCredentialTextBox.Text)
            End If
        End If

        '下階_該当なし
        If _slabStructureCheckBox1.Checked = True Then
            ' Only one slab flag is written. If both boxes were checked, box 1 wins, matching the
            ' order in which LoadData reads them.
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし), "True")
        ElseIf _slabStructureCheckBox2.Checked = True Then
            'ボイドスラブ
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ), "True")
        End If

        '施工方法
        '乾式二重床遮音構造
        If _constructionMethodCheckBox1.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i), "True")
        End If
        If _constructionMethodCheckBox2.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii), "True")
        End If
        '直接床構造
        If _constructionMethodCheckBox3.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造), "True")
        End If
        '乾式二重床遮音構造
        If _constructionMethodCheckBox4.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii), "True")
        End If
        If _constructionMethodCheckBox5.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii), "True")
        End If
        If _constructionMethodCheckBox6.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv), "True")
        End If
        If _constructionMethodCheckBox7.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v), "True")
        End If
        If _constructionMethodCheckBox8.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi), "True")
        End If
        If _constructionMethodCheckBox9.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック), "True")
        End If
        If _constructionMethodCheckBox10.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他), "True")
        End If
        If _constructionMethodCheckBox11.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定), "True")
            If _constructionMethodCredentialTextBox.Text.Length > 0 Then
                udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号), _constructionMethodCredentialTextBox.Text)
            End If
        End If


        '床仕上げ材
        If _finishingMaterialCheckBox1.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1), "True")
        End If
        If _finishingMaterialCheckBox2.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他), "True")
        End If
        If _finishingMaterialCheckBox3.Checked = True Then
            udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定), "True")
            If _finishingMaterialCredentialTextBox.Text.Length > 0 Then
                udoc.SetValue(udoc.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号), _finishingMaterialCredentialTextBox.Text)
            End If
        End If

        '下階_該当なし
        If _slabStructureCheckBox1.Checked = True Then
            '等価厚さ
            For i As Integer = 1 To _equivalenceWidthCheckGroupManager.Items.Count
                ' Slab box 1 uses the direct mapping that LoadData reads back: box i writes 項目1 +
                ' i - 1.
                If GetCheckBoxByName("_equivalenceWidthCheckBox" & i.ToString(), WorkAreaPanel).Checked = True Then
                    udoc.SetValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys)), "True")
                End If
            Next

            '受音室面積
            For i As Integer = 1 To _roomAreaCheckGroupManager.Items.Count
                If GetCheckBoxByName("_roomAreaCheckBox" & i.ToString(), WorkAreaPanel).Checked = True Then
                    udoc.SetValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys)), "True")
                End If
            Next
        End If

        '床構造_ボイドスラブ
        If _slabStructureCheckBox2.Checked = True Then
            '等価厚さ(以上)
            If _equivalenceWidthCheckGroupManager.CheckedItem IsNot Nothing Then
                ' The index comes from the last character of the checked box's name. This works
                ' only for single-digit names; the width group has boxes 1 to 9.
                Dim s As String = _equivalenceWidthCheckGroupManager.CheckedItem.Name.Substring(_equivalenceWidthCheckGroupManager.CheckedItem.Name.Length - 1)
                ' If the name does not end in a digit, nothing is written.
                If IsNumeric(s) = True Then
                    Dim documentKey As DocumentUnitSoundHeavyFloorKeys = DocumentUnitSoundHeavyFloorKeys.None
                    Select Case CInt(s)
                        Case 1
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目8
                        Case 2
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目9
                        Case 3, 4, 5, 6, 7, 8, 9
                            ' Inverse of the LoadData mapping: box 1 goes to 項目8, box 2 to 項目9,
                            ' and boxes 3-9 to 項目1-7. Example: box 5 gives 項目1 + 5 - 3, which is
                            ' 項目3.
                            documentKey = CType(DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目1 + CInt(s) - 3, DocumentUnitSoundHeavyFloorKeys)
                    End Select
                    udoc.SetValue(udoc.GetDataKey(_dataBlockKey, documentKey), "True")
                End If
            End If


            '''''受音室面積(矩形項目のみ選択可能)
            '矩形でない場合は、相当する面積に近いと認められる「以上」または「以下」を選択
            If _roomAreaCheckGroupManager.CheckedItem IsNot Nothing Then
                ' Takes the last two characters so that indexes 10-12 survive. For a one-digit
                ' name, the pair begins with the x of CheckBox, which the Replace removes.
                ' Example: _roomAreaCheckBox7 gives "x7", then "7".
                Dim s As String = _roomAreaCheckGroupManager.CheckedItem.Name.Substring(_roomAreaCheckGroupManager.CheckedItem.Name.Length - 2)
                'x付きだと抽出できないので
                s = s.Replace("x", "")
                If IsNumeric(s) = True Then
                    Dim documentKey As DocumentUnitSoundHeavyFloorKeys = DocumentUnitSoundHeavyFloorKeys.None
                    Select Case CInt(s)
                        ' Inverse of the load order: boxes 2-5 go to 項目1-4, boxes 10 and 11 to 項目5
                        ' and 6, box 1 to 項目7, and boxes 7-9 to 項目8-10. Example: box 4 gives 項目1 +
                        ' 4 - 2, which is 項目3.
                        Case 2, 3, 4, 5
                            '2～5
                            documentKey = CType(DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目1 + CInt(s) - 2, DocumentUnitSoundHeavyFloorKeys)
                        Case 10
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目5
                        Case 11
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目6
                        Case 1
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目7
                        Case 7
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目8
                        Case 8
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目9
                        Case 9
                            documentKey = DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目10
                        Case 12
                    End Select
                    udoc.SetValue(udoc.GetDataKey(_dataBlockKey, documentKey), "True")
                End If
            End If
        End If

        '端部拘束条件
        For i As Integer = 1 To _terminalBindingConditionCheckGroupManager.Items.Count
            ' End restraint conditions are saved with the direct mapping in both slab modes.
            If GetCheckBoxByName("_terminalBindingConditionCheckBox" & i.ToString(), WorkAreaPanel).Checked = True Then
                udoc.SetValue(udoc.GetDataKey(_dataBlockKey, CType(DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目1 + i - 1, DocumentUnitSoundHeavyFloorKeys)), "True")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds which _block panels are shown from the selected rank and the related check boxes,
    ''' then stacks them top to bottom below the rank selector.
    ''' </summary>
    Private Sub ReflectionRank()
        'タグから等級を判定する
        Dim tag As Integer = 0
        ' With no rank checked, tag stays 0, which, like rank 1, shows no block panels.
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            tag = CInt(_rankGroupCheckBox.CheckedItem.Tag)
        End If

        '表示するコントロール
        Dim showControls As New List(Of Control)

        '等級による場合分け
        If 1 < tag Then
            ' Ranks 2 to 5 show the first block. The second block appears only while the
            ' credential box is unchecked, and the third only when a slab structure is also
            ' chosen.
            showControls.Add(_blockFirstPanel)
            '補足:再描画防止の間だけ紐づかないテキストボックスの有効化をするため
            _isolationCredentialTextBox.Enabled = _credentialCheckBox.Checked
            _constructionMethodCredentialTextBox.Enabled = _constructionMethodCheckBox11.Checked
            _finishingMaterialCredentialTextBox.Enabled = _finishingMaterialCheckBox3.Checked

            If _credentialCheckBox.Checked = False Then
                showControls.Add(_blockSecondPanel)

                '床構造
                If _structureCheckGroupManager.CheckedItem IsNot Nothing Then
                    showControls.Add(_block3rdPanel)
                End If
            End If
        End If

        ' Layout is suspended and AutoScroll switched off while positions change. The vertical
        ' scroll value is read first so it can be restored afterwards.
        _workAreaPanel.SuspendLayout()
        Dim scroll_base As Integer = _workAreaPanel.VerticalScroll.Value
        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()

        ' Each shown panel is placed at the running bottom plus its top margin; the next top
        ' becomes its bottom plus its bottom margin. Example: a rank box bottom of 40 with margin
        ' 3 gives nextTop 43. A panel with top margin 3 and height 100 then sits at 46, which
        ' moves nextTop to 149.
        Dim nextTop As Integer = _rankGroupCheckBox.Bottom + _rankGroupCheckBox.Margin.Bottom

        For Each c As Control In showControls
            c.Visible = True
            c.Location = New Point(0, nextTop + c.Margin.Top)
            nextTop = c.Bottom + c.Margin.Bottom
        Next

        ' Hides every direct child Panel whose name contains "_block" and that is not in the shown
        ' list. Other controls keep their visibility.
        For Each c As Control In _workAreaPanel.Controls
            If TypeOf c Is Panel AndAlso c.Name.IndexOf("_block") >= 0 Then
                If showControls.Contains(c) = False Then
                    c.Visible = False
                End If
            End If
        Next

        '配置

        _workAreaPanel.AutoScroll = True

        ' Restores the saved vertical position once AutoScroll is back on. Horizontal scroll is
        ' always reset to the left edge.
        _workAreaPanel.VerticalScroll.Value = scroll_base

        _workAreaPanel.HorizontalScroll.Value = 0

        _workAreaPanel.ResumeLayout(True)

        '過去ランクの保存
        _lastRank = tag
    End Sub

    ''' <summary>
    ''' Handles only the structure group, so choosing or clearing a slab structure toggles the third
    ''' block.
    ''' </summary>
    Private Sub OnCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _structureCheckGroupManager.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Attached in the constructor to the credential box, construction-method box 11 and
    ''' finishing-material box 3.
    ''' </summary>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ReflectionRank()
    End Sub
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        ReflectionRank()
    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck of either slab box, so relabeling and clearing also happen
    ''' when a box is unchecked.
    ''' </summary>
    Private Sub OnSlabStructureCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _slabStructureCheckBox1.CheckedChanged, _slabStructureCheckBox2.CheckedChanged
        RefreshSlabStructure()
    End Sub
    ''' <summary>
    ''' Chooses label set 1 unless slab box 2 is checked. It then unchecks every check box directly
    ''' inside both group boxes, so any width or room-area selection is lost on each slab change.
    ''' </summary>
    Private Sub RefreshSlabStructure()
        ''等価厚さと受音室面積を更新する
        Dim current As Integer = 1

        If _slabStructureCheckBox2.Checked = True Then
            current = 2
        End If

        Select Case current
            Case 1
                ' Each box keeps its index in both sets and only its caption changes, which is why
                ' the saved key depends on the slab mode.
                _equivalenceWidthCheckBox1.Text = "150mm"
                _equivalenceWidthCheckBox2.Text = "160mm"
                _equivalenceWidthCheckBox3.Text = "170mm"
                _equivalenceWidthCheckBox4.Text = "180mm"
                _equivalenceWidthCheckBox5.Text = "190mm"
                _equivalenceWidthCheckBox6.Text = "200mm"
                _equivalenceWidthCheckBox7.Text = "210mm"
                _equivalenceWidthCheckBox8.Text = "220mm"
                _equivalenceWidthCheckBox9.Text = "230mm"

                _roomAreaCheckBox1.Text = "8㎡"
                _roomAreaCheckBox2.Text = "10㎡"
                _roomAreaCheckBox3.Text = "11㎡"
                _roomAreaCheckBox4.Text = "12㎡"
                _roomAreaCheckBox5.Text = "13㎡"

                ' Set 1 shows boxes 6 and 12 and moves box 11 to box 6's column on box 9's row;
                ' box 6 keeps its designer text.
                _roomAreaCheckBox6.Visible = True
                _roomAreaCheckBox7.Text = "16㎡"
                _roomAreaCheckBox8.Text = "17㎡"
                _roomAreaCheckBox10.Text = "20㎡"
                _roomAreaCheckBox9.Text = "21㎡"
                _roomAreaCheckBox11.Text = "25㎡"

                _roomAreaCheckBox11.Location = New System.Drawing.Point(_roomAreaCheckBox6.Location.X, _roomAreaCheckBox9.Location.Y)

                _roomAreaCheckBox12.Location = New System.Drawing.Point(_roomAreaCheckBox5.Location.X, _roomAreaCheckBox9.Location.Y)
                _roomAreaCheckBox12.Visible = True
                _roomAreaCheckBox12.Text = "22㎡"

            Case 2
                ' Void-slab widths run from 200mm to 280mm, 50mm above the 150mm-230mm of set 1 on
                ' the same boxes.
                _equivalenceWidthCheckBox1.Text = "200mm"
                _equivalenceWidthCheckBox2.Text = "210mm"
                _equivalenceWidthCheckBox3.Text = "220mm"
                _equivalenceWidthCheckBox4.Text = "230mm"
                _equivalenceWidthCheckBox5.Text = "240mm"
                _equivalenceWidthCheckBox6.Text = "250mm"
                _equivalenceWidthCheckBox7.Text = "260mm"
                _equivalenceWidthCheckBox8.Text = "270mm"
                _equivalenceWidthCheckBox9.Text = "280mm"

                _roomAreaCheckBox1.Text = "8㎡"
                _roomAreaCheckBox2.Text = "11㎡"
                _roomAreaCheckBox3.Text = "12㎡"
                _roomAreaCheckBox4.Text = "13㎡"
                _roomAreaCheckBox5.Text = "16㎡"

                ' Set 2 hides boxes 6 and 12 and moves box 11 into box 5's column. This leaves the
                ' ten boxes that the void-slab save mapping covers: 1-5 and 7-11.
                _roomAreaCheckBox6.Visible = False
                _roomAreaCheckBox7.Text = "18㎡"
                _roomAreaCheckBox8.Text = "19㎡"
                _roomAreaCheckBox10.Text = "21㎡"
                _roomAreaCheckBox9.Text = "25㎡"
                _roomAreaCheckBox11.Text = "26㎡"

                _roomAreaCheckBox11.Location = New System.Drawing.Point(_roomAreaCheckBox5.Location.X, _roomAreaCheckBox9.Location.Y)
                _roomAreaCheckBox12.Visible = False

        End Select

        ' Only check boxes that are direct children of each group box are cleared.
        For Each wkControl As Control In _equivalenceWidthGroupBox.Controls
            If TypeOf wkControl Is CheckBox Then
                DirectCast(wkControl, CheckBox).Checked = False
            End If
        Next
        For Each wkControl As Control In _roomAreaGroupBox.Controls
            If TypeOf wkControl Is CheckBox Then
                DirectCast(wkControl, CheckBox).Checked = False
            End If
        Next

    End Sub


End Class
End Namespace
