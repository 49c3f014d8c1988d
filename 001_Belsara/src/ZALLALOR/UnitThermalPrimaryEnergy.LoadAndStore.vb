' Loads one building unit's thermal and primary-energy settings from its document into the work
' page, and writes them back when the page is stored. RefreshPage reads the application timing,
' rebuilds the rank list, then fills the controls from the document while _pageInitializing is
' raised, and finishes with RefreshStatus. StorePage clears the group's data dictionary and writes
' only checked flags and non-empty texts, so the load and store branches must stay mirrored key
' for key. The _isOver221001 flag is set in RefreshPage and read again by StorePage and the
' confirm-dialog handler, so RefreshPage must run first. Registration is gated twice: by the
' credential-number check and by a prompt when the chosen area does not match the building's
' prefecture.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class UnitThermalPrimaryEnergy
    Inherits UnitWorkPageFormBase

#Region "オーバーライドメソッド"

    ''' <summary>
    ''' 作業カバーページ更新処理
    ''' </summary>
    Public Overrides Sub RefreshPage()

        '作業対象日が2022年10月1日以降か設定
        _isOver221001 = (CInt(_root.ActiveDocument.Properties.TimingOfApplication) >= 4)
        ' A timing value of 4 or higher also lets rank 6 use standard 2, so the label of that
        ' option changes with it; StorePage and the confirm handler read _isOver221001 later
        ' without recomputing it.
        If _isOver221001 Then
            _newStandardCheckBox2.Text = "仕様基準（等級4、等級6のみ）"
        Else
            _newStandardCheckBox2.Text = "仕様基準（等級4のみ）"
        End If

        '地域区分見直し
        '地名都道府県もしくは地名市区郡が未設定の場合には地域区分の参照ボタンを非活性にする
        Dim name_ken, name_city As String
        ' Each name can come back Nothing or empty; both cases count as unset in the test below.
        name_ken = _root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)  '地名都道府県
        name_city = _root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)  '地名市区郡
        ' The lookup button is disabled only when both the prefecture and the city are empty; one
        ' of them alone is enough to enable it. And evaluates both sides, which is harmless here
        ' because each side is already null-guarded by OrElse.
        If (name_ken Is Nothing OrElse name_ken.Length = 0) And (name_city Is Nothing OrElse name_city.Length = 0) Then
            Me._referZoneAreaButton.Enabled = False    '参照ボタンのボタン非活性
        Else
            Me._referZoneAreaButton.Enabled = True
        End If

        '初期化中フラグを立てる
        _pageInitializing = True

        '作業対象日が2021年10月1日以降の場合は等級6をフォーム上に登録されるよう復元
        '    その他の日付の場合は等級6をフォーム上から削除し、隠しフォームを用意しておく
        If CInt(_root.ActiveDocument.Properties.TimingOfApplication) >= 3 Then
            ' The rank-6 box is kept aside in _saveCheckBox5_2_Class6 while it is out of the list;
            ' a non-null value means it was removed earlier and must be put back. Inserting at
            ' index 0 matches the place it is taken from when the list runs highest rank first.
            If _saveCheckBox5_2_Class6 IsNot Nothing Then
                Me._rankGroupCheckBox.Items.Insert(0, _saveCheckBox5_2_Class6)
                Me._rankGroupCheckBox.Refresh()
                _saveCheckBox5_2_Class6.Visible = True  '先頭に追加
                ' Clearing the saved reference makes a second refresh at the same timing skip this
                ' block, so the box is never inserted twice.
                _saveCheckBox5_2_Class6 = Nothing       '隠しフォームを消しこんできちんと消しておく
            End If
        Else
            '前のほうやら後ろのほうにあっても消せるようにプログラムしておく(位置が固定でなくても対応できる)
            Dim minRank As Integer = 999
            ' minRank is the lowest Tag seen before the rank-6 box, and a Tag that is not an
            ' Integer counts as 999. Example: for tags 6,5,4 the rank-6 box comes first, so 999 >
            ' 6 and it is removed and saved; for tags 4,5,6 minRank is 4 by then, 4 > 6 fails, and
            ' the box is only hidden.
            Dim rank As Integer
            For Each checkBox As System.Windows.Forms.CheckBox In Me._rankGroupCheckBox.Items
                rank = 999
                If TypeOf checkBox.Tag Is Integer Then rank = CInt(checkBox.Tag)
                ' The match is on the exact caption with a full-width digit, so renaming that box
                ' in the designer would stop this loop from finding it.
                If checkBox.Text = "等級６" Then
                    If minRank > rank Then
                        ' Removing an item during For Each is only safe because Exit For follows
                        ' right away without advancing the enumerator.
                        Me._rankGroupCheckBox.Items.Remove(checkBox)
                        _saveCheckBox5_2_Class6 = checkBox          '隠しフォームに入れておく
                        Me._rankGroupCheckBox.Refresh()
                    End If

                    ' The box is hidden in both cases, so a box left in the list still stops
                    ' showing for the older timings.
                    checkBox.Visible = False
                    Exit For
                Else
                    minRank = Math.Min(minRank, rank)
                End If
            Next
        End If

        'プロパティ設定
        If ActiveGroup IsNot Nothing AndAlso ActiveUnitDocument IsNot Nothing Then

            ' CType throws InvalidCastException if the active unit document is some other document
            ' type, so this page must only be bound to thermal primary-energy documents.
            Dim docEnergy As DocumentUnitThermalPrimaryEnergy = CType(ActiveUnitDocument, DocumentUnitThermalPrimaryEnergy)

            '等級
            '--------------------------------
            Dim rankTimingOfApplicationKeys As Integer = docEnergy.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級)
            ' A rank of 0 or below leaves every rank box untouched; only a positive value is
            ' looked up by Tag.
            If rankTimingOfApplicationKeys > 0 Then
                ' The result is Nothing when no item has that Tag, for example a stored rank of 6
                ' after the rank-6 box was removed above, and then no rank is checked.
                Dim rank As System.Windows.Forms.CheckBox = Me._rankGroupCheckBox.FindItemByTag(rankTimingOfApplicationKeys, True)
                If rank IsNot Nothing Then rank.Checked = True
            End If

            ' The area type is read only for the older timings, matching StorePage, which writes
            ' it under the same condition.
            If Not _isOver221001 Then
                '地域区分
                '--------------------------------
                Dim areaKey As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
                Dim areaStr As String = ""
                If docEnergy.TryGetValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分, areaStr) Then
                    ' The stored text is the enum's integer as written by StorePage, such as "3";
                    ' CType turns that numeric text into the enum, and non-numeric text would
                    ' throw.
                    areaKey = CType(areaStr, ZALLALORConstants.ThermalAreaTypeKeys)
                    For Each control As Control In Me._areaGroupBox.Controls
                        ' A box whose Tag is Nothing converts to 0, so it can only match an area
                        ' key of 0.
                        If TypeOf control Is System.Windows.Forms.CheckBox AndAlso CInt(control.Tag) = areaKey Then
                            DirectCast(control, System.Windows.Forms.CheckBox).Checked = True
                            Exit For
                        End If
                    Next
                End If
            End If

            '認定書等活用
            '--------------------------------
            If docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用) OrElse _
               docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分) Then
                ' Both credential boxes are set together only when at least one stored flag is
                ' true; otherwise they keep whatever state they already had.
                Me._credentialCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用)
                Me._credentialPartCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分)
                If docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_製造者認証) Then
                    Me._credentialMethodCheckBox1.Checked = True
                End If
                If docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_型式認定) Then
                    Me._credentialMethodCheckBox2.Checked = True
                End If
                If docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_特認) Then
                    Me._credentialMethodCheckBox3.Checked = True
                End If
                ' The credential number is loaded whenever either credential flag is set, though
                ' StorePage writes it only when the text is non-empty.
                Me._credentialNumberTextBox.Text = docEnergy.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号)
            End If
            ' This tests the checkbox just set from the document, so the standards section is
            ' skipped exactly when full credential use was stored, as StorePage does.
            If Not Me._credentialCheckBox.Checked Then
                '適用する基準
                '基準１
                '--------------------------------
                If docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_性能基準) Then
                    ' Standard 1 takes precedence: if the performance flag is stored, the standard
                    ' 2 branches below are never tried.
                    Me._newStandardCheckBox1.Checked = True

                    '以下のRegion毎に文字列を作成する
                    '--------------------------------
                    'Area0_U05 R020 一次エネルギー消費量
                    Me._showPrimaryEnergyCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_表示)
                    ' The value is loaded even when the display flag is false; StorePage writes it
                    ' only when the display box is checked and the trimmed text is non-empty.
                    Me._primaryEnergyTextBox.Text = docEnergy.GetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_値)

                    'Area2 ステータス情報 面積情報
                    '--------------------------------
                    Me._dimensionCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_床面積合計_Web)
                    ' Each standard 1 box maps to exactly one document key, and its twin in
                    ' StorePage writes the same key.
                    Me._dimensionCheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_主居室面積_Web)
                    Me._dimensionCheckBox3.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_その他居室_Web)
                    'Std1_U05 緩和基準 外皮
                    '--------------------------------
                    Me._std1OuterWallCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_性能基準)
                    Me._std1OuterWallCheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_仕様基準)

                    'Std1_U04s R060 外皮断熱性能等
                    '--------------------------------
                    Me._std1RoomAreaCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_断熱性能等_Web)
                    'Std1_U12s R330 暖冷房設備各居室ごとの暖房設備の設置状況
                    '--------------------------------
                    Me._std1HeatMethodCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_暖房方式_Web)
                    ' Heating and cooling are independent flags, so either, both or neither may be
                    ' set.
                    Me._std1CoolMethodCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_冷房方式_Web)
                    'Std1_U13s R340 換気設備
                    '--------------------------------
                    Me._std1VentMethodCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_換気設備方式_Web)
                    ' The two ventilation flags are likewise independent of each other.
                    Me._std1VentHeatExchangeCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_熱交換型換気設備_Web)

                    'Std1_U14s R620 給湯設備 
                    Me._std1HotWaterSourceCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_給湯熱源機_Web)
                    '--------------------------------
                    Me._std1HotWaterPipeCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_配管_Web)
                    ' The hot-water source, pipe, tap, bathtub and solar flags are each stored on
                    ' their own key.
                    Me._std1HotWaterTapCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_水栓_Web)
                    Me._std1HotWaterBathtubCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_浴槽_Web)
                    Me._std1HotWaterSolarCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_太陽熱給湯装置_Web)

                    'Std1_U15s R650 照明設備
                    '--------------------------------
                    Me._std1LightingCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_照明_照明設備_Web)

                    'Std1_U17s R660 その他の一次エネルギー消費量算定に関する事項
                    '--------------------------------
                    Me._std1SolarPowerCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_太陽光発電の採用_Web)
                    ' The solar power and co-generation flags are independent of each other and of
                    ' the hot-water flags above.
                    Me._std1CoGenerationCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_コージェネレーション_Web)

                ElseIf docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_仕様基準) AndAlso _
                    rankTimingOfApplicationKeys = 4 Then
                    '基準２

                    Me._newStandardCheckBox2.Checked = True

                    ' Both timing branches below read the same two envelope keys into different
                    ' sets of controls, so only the set shown for the current timing receives
                    ' them.
                    If _isOver221001 Then
                        '2022年10月01日～の基準２
                        '    外皮の適用基準として２ヶ所
                        Me._std2Standard2CheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準)
                        Me._std2Standard2CheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準)
                    Else
                        '非表示には旧の表示とアイテム数を入れていること
                        'Std2_U05 基準２の外皮
                        Me._std2StandardCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準)
                        ' There is no _std2StandardCheckBox2 line; only boxes 1 and 3 of this
                        ' older set carry stored values.
                        Me._std2StandardCheckBox3.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準)

                        'Std2_U12s
                        'メンバーリスト
                        'ダクト式セントラル空調機
                        'パネルラジエーター（石油）
                        'ルームエアコン
                        'パネルラジエーター（ガス）
                        'パネルヒーター
                        Me._std2HeatingMethodCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ダクト式セントラル空調機)
                        ' The five heating boxes read five separate keys, in the order duct
                        ' central, oil panel radiator, gas panel radiator, sealed oil stove, room
                        ' air conditioner; this differs from the member list in the comment above.
                        Me._std2HeatingMethodCheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油)
                        Me._std2HeatingMethodCheckBox3.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス)
                        Me._std2HeatingMethodCheckBox4.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_密閉式石油ストーブ)
                        Me._std2HeatingMethodCheckBox5.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ルームエアコン)

                        ' The two cooling keys are separate from the heating keys that share the
                        ' duct central and room air conditioner names.
                        Me._std2CoolingMethodCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ダクト式セントラル空調機)
                        Me._std2CoolingMethodCheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ルームエアコン)

                        'Std2_U13s 基準２の換気設備
                        Me._std2VentMethodCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_換気設備方式)
                        ' The standard 2 ventilation keys are separate from the standard 1 keys,
                        ' so switching standards does not carry the flags across.
                        Me._std2VentHeatExchangeCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_熱交換型換気設備)

                        'Std2_U14s 基準２の給湯設備
                        Me._std2HotWaterCoolingCheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_石油)
                        ' The oil and gas heat-source boxes are independent, so both may be
                        ' restored as checked.
                        Me._std2HotWaterCoolingCheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_ガス)

                        'Std2_U15s 照明設備
                        Me._std2LightingCheckBox.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_照明_照明設備)
                    End If
                ElseIf docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_仕様基準) AndAlso
                    rankTimingOfApplicationKeys = 6 AndAlso
                    _isOver221001 Then
                    '2022年10月01日～等級6の基準2
                    '    外皮の適用基準として２ヶ所
                    Me._newStandardCheckBox2.Checked = True
                    ' For rank 6 at the newer timings only the two envelope flags exist; no
                    ' equipment flags are loaded.
                    Me._std2Standard2CheckBox1.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準)
                    Me._std2Standard2CheckBox2.Checked = docEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準)

                End If
            End If
            ' The description panel is loaded after the controls, still while _pageInitializing is
            ' true.
            LoadDescription(_descriptionPanel, Me.ActiveUnitDocument)

            ' Only the local reference is cleared; the document itself stays owned by the page.
            docEnergy = Nothing
        End If

        '初期化中フラグを倒す
        _pageInitializing = False

        ' The flag is lowered before this call, so the status refresh sees a normal,
        ' non-initializing page.
        Me.RefreshStatus()

        'フォーカス変更イベンド接続
        ConnectDescription(_descriptionPanel)
    End Sub

    ''' <summary>
    ''' 一時ページクロージング処理
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        ' The base closing runs before the description panel is disconnected and saved.
        MyBase.WorkPageClosing()

        'フォーカス変更イベンド切断
        ReleaseDescription(_descriptionPanel)
        ' Description text is written even if StorePage is not called, so it survives a plain
        ' close.
        SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' 作業カバーページ更新内容保存処理
    ''' </summary>
    Public Overrides Sub StorePage()
        ' When the page asks to skip the store, neither the base store nor any document write
        ' happens.
        If Me.CancelStorePage Then Exit Sub

        ' The base store runs before the dictionary is cleared below.
        MyBase.StorePage()

        'プロパティ設定
        If Me.ActiveUnitDocument IsNot Nothing AndAlso Me.ActiveUnitDocument.DestGroup IsNot Nothing Then

            ' The same cast rule as in RefreshPage applies: a document of another type throws
            ' here.
            Dim docEnergy As DocumentUnitThermalPrimaryEnergy = CType(ActiveUnitDocument, DocumentUnitThermalPrimaryEnergy)

            'ドキュメント内容をクリアする
            docEnergy.DestGroup.DataDictionary.Clear()

            '等級
            '--------------------------------
            Dim rank As Integer = 0
            ' rank stays 0 when no rank box is checked, and 0 makes both standard 2 branches below
            ' fail, so nothing for standard 2 is saved.
            If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
                ' The rank is the checked item's Tag, so the Tags must be the plain rank numbers
                ' that GetIntValue reads back.
                rank = CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer)
                docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.等級, rank.ToString)
            End If

            ' The area type is skipped for the newer timings, and because the dictionary was just
            ' cleared, any older stored area is dropped.
            If Not _isOver221001 Then
                '地域区分
                '--------------------------------
                Dim areaKey As ZALLALORConstants.ThermalAreaTypeKeys = ZALLALORConstants.ThermalAreaTypeKeys.None
                ' With no area checked, no area key is written at all.
                If Me._areaCheckManager.CheckedItem IsNot Nothing Then
                    areaKey = CType(Me._areaCheckManager.CheckedItem.Tag, ZALLALORConstants.ThermalAreaTypeKeys)
                    ' The area enum is saved as its integer text so RefreshPage can turn it back
                    ' with CType.
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分, CInt(areaKey).ToString)
                End If
            End If

            '認定書等活用
            '--------------------------------
            If Me._credentialCheckBox.Checked OrElse _
               Me._credentialPartCheckBox.Checked Then
                ' When both credential boxes are checked only the full-use flag is written, so on
                ' reload the partial-use box comes back unchecked.
                If Me._credentialCheckBox.Checked Then
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用, "True")
                Else
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分, "True")
                End If
                ' The method flags and the number are saved under either credential box, but are
                ' read back only if one of the two use flags exists.
                If Me._credentialMethodCheckBox1.Checked Then
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_製造者認証, "True")
                End If
                If Me._credentialMethodCheckBox2.Checked Then
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_型式認定, "True")
                End If
                If Me._credentialMethodCheckBox3.Checked Then
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_特認, "True")
                End If

                ' Because the dictionary was cleared, an empty number leaves the key absent rather
                ' than storing an empty string.
                If Me._credentialNumberTextBox.Text.Length > 0 Then
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号, Me._credentialNumberTextBox.Text)
                End If
            End If
            ' Full credential use replaces the standards, so none of their keys is written even if
            ' those boxes are still checked on screen.
            If Not Me._credentialCheckBox.Checked Then
                '適用する基準
                '--------------------------------
                If Me._newStandardCheckBox1.Checked Then
                    ' Standard 1 is tested first; if both standard boxes were checked, only
                    ' standard 1 would be saved.
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_性能基準, "True")
                    ' The energy value depends on the display box: with the box unchecked a typed
                    ' value is dropped.
                    If Me._showPrimaryEnergyCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_表示, "True")
                        ' Trimming means a value of only spaces is not saved. Example: "  120 " is
                        ' stored as "120".
                        If Me._primaryEnergyTextBox.Text.Trim.Length > 0 Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_値, Me._primaryEnergyTextBox.Text.Trim)
                        End If
                    End If
                    If Me._dimensionCheckBox1.Checked Then
                        ' Only checked boxes write "True"; an unchecked box leaves its key absent.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_床面積合計_Web, "True")
                    End If
                    If Me._dimensionCheckBox2.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_主居室面積_Web, "True")
                    End If
                    If Me._dimensionCheckBox3.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_その他居室_Web, "True")
                    End If
                    '外皮
                    '--------------------------------
                    If Me._std1OuterWallCheckBox1.Checked Then
                        ' Both envelope flags may be saved together; nothing here makes them
                        ' exclusive.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_性能基準, "True")
                    End If
                    If Me._std1OuterWallCheckBox2.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_仕様基準, "True")
                    End If
                    '外皮断熱性能等
                    '--------------------------------
                    If Me._std1RoomAreaCheckBox.Checked Then
                        ' This uses the same key that RefreshPage reads into
                        ' _std1RoomAreaCheckBox.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_断熱性能等_Web, "True")
                    End If

                    '暖冷房方式（１～７）
                    '--------------------------------
                    If Me._std1HeatMethodCheckBox.Checked Then
                        ' Heating and cooling are stored separately, matching the two reads in
                        ' RefreshPage.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_暖房方式_Web, "True")
                    End If
                    If Me._std1CoolMethodCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_冷房方式_Web, "True")
                    End If

                    '換気設備（１～７）
                    '--------------------------------
                    If Me._std1VentMethodCheckBox.Checked Then
                        ' The two ventilation flags are written independently.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_換気設備方式_Web, "True")
                    End If
                    If Me._std1VentHeatExchangeCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_熱交換型換気設備_Web, "True")
                    End If

                    '給湯熱源器（１～７）
                    '--------------------------------
                    If Me._std1HotWaterSourceCheckBox.Checked Then
                        ' The heat-source flag is kept apart from the four hot-water equipment
                        ' flags below.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_給湯熱源機_Web, "True")
                    End If

                    '給湯設備
                    '--------------------------------
                    If Me._std1HotWaterPipeCheckBox.Checked Then
                        ' Each hot-water item is its own key, so any mix of the four may be saved.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_配管_Web, "True")
                    End If
                    If Me._std1HotWaterTapCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_水栓_Web, "True")
                    End If
                    If Me._std1HotWaterBathtubCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_浴槽_Web, "True")
                    End If
                    If Me._std1HotWaterSolarCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_太陽熱給湯装置_Web, "True")
                    End If

                    '照明方法（１）
                    '--------------------------------
                    If Me._std1LightingCheckBox.Checked Then
                        ' Lighting has a single flag under standard 1.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_照明_照明設備_Web, "True")
                    End If

                    '発電（１～２）
                    '--------------------------------
                    If Me._std1SolarPowerCheckBox.Checked Then
                        ' The solar and co-generation flags may both be saved.
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_太陽光発電の採用_Web, "True")
                    End If
                    If Me._std1CoGenerationCheckBox.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_コージェネレーション_Web, "True")
                    End If

                ElseIf Me._newStandardCheckBox2.Checked AndAlso rank = 4 Then
                    '等級4の基準２

                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_仕様基準, "True")

                    ' The timing flag decides which of the two control sets supplies the envelope
                    ' values; the hidden set is not read.
                    If _isOver221001 Then
                        '2022年10月01日～の基準２
                        '    外皮の適用基準として２ヶ所
                        If Me._std2Standard2CheckBox1.Checked Then
                            ' The newer set stores only these two envelope keys for rank 4.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準, "True")
                        End If
                        If Me._std2Standard2CheckBox2.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準, "True")
                        End If
                    Else
                        '非表示に旧の表示とアイテム数を入れていること

                        If Me._std2StandardCheckBox1.Checked Then
                            ' The older set writes to the same two envelope keys as the newer set,
                            ' so both timings share one document layout for these values.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準, "True")
                        End If
                        If Me._std2StandardCheckBox3.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準, "True")
                        End If
                        '暖冷房設備
                        '----------------------
                        If Me._std2HeatingMethodCheckBox1.Checked Then
                            ' The older timings add the heating, cooling, ventilation, hot-water
                            ' and lighting keys, which RefreshPage reads only in its matching
                            ' older-timing branch.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ダクト式セントラル空調機, "True")
                        End If
                        If Me._std2HeatingMethodCheckBox2.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油, "True")
                        End If
                        If Me._std2HeatingMethodCheckBox3.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス, "True")
                        End If
                        If Me._std2HeatingMethodCheckBox4.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_密閉式石油ストーブ, "True")
                        End If
                        If Me._std2HeatingMethodCheckBox5.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ルームエアコン, "True")
                        End If
                        ' Cooling keys are written after all heating keys but are independent of
                        ' them.
                        If Me._std2CoolingMethodCheckBox1.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ダクト式セントラル空調機, "True")
                        End If
                        If Me._std2CoolingMethodCheckBox2.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ルームエアコン, "True")
                        End If

                        '換気設備
                        '----------------------
                        If Me._std2VentMethodCheckBox.Checked Then
                            ' These are the standard 2 ventilation keys, distinct from the
                            ' standard 1 ventilation keys.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_換気設備方式, "True")
                        End If
                        If Me._std2VentHeatExchangeCheckBox.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_熱交換型換気設備, "True")
                        End If
                        '給湯設備
                        '----------------------
                        If Me._std2HotWaterCoolingCheckBox1.Checked Then
                            ' The oil and gas heat-source flags are independent.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_石油, "True")
                        End If
                        If Me._std2HotWaterCoolingCheckBox2.Checked Then
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_ガス, "True")
                        End If

                        '照明設備
                        '----------------------
                        If Me._std2LightingCheckBox.Checked Then
                            ' Lighting is the last key of the older rank 4 layout.
                            docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_照明_照明設備, "True")
                        End If
                    End If
                ElseIf Me._newStandardCheckBox2.Checked AndAlso rank = 6 AndAlso _isOver221001 Then
                    '２０２２年１０月01日以降の等級6の基準2
                    '    外皮の適用基準として２ヶ所
                    docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_仕様基準, "True")

                    ' Rank 6 uses standard 2 only at the newer timings; for example rank 6 with
                    ' timing 3 matches no branch, so neither standard is saved.
                    If Me._std2Standard2CheckBox1.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準, "True")
                    End If
                    If Me._std2Standard2CheckBox2.Checked Then
                        docEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準, "True")
                    End If
                End If
            End If
            ' The description is saved here as well as on closing, so a store alone keeps it up to
            ' date.
            SaveDescription(_descriptionPanel, Me.ActiveUnitDocument)

            ' Only the local reference is cleared; the document is left in place.
            docEnergy = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 登録ボタンクリックしたときにドキュメントに登録する
    '''
    ''' [変更履歴]
    ''' 2013/04/12　エラーの場合のフォーカス移動処理。
    ''' </summary>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        ' focusCtrl stays Nothing unless a check fails, and that alone decides whether
        ' registration goes on.
        Dim focusCtrl As System.Windows.Forms.Control = Nothing

        'エラーチェック
        ' -- 入っていない項目がある場合にstringに入れる
        '-------------------------------------------------------------
        If Me._credentialCheckBox.Checked AndAlso _
            (Me._credentialMethodCheckBox1.Checked = True Or _
            Me._credentialMethodCheckBox2.Checked = True Or _
            Me._credentialMethodCheckBox3.Checked = True) AndAlso _
            Me._credentialNumberTextBox.Text.Length = 0 Then

            ' The error needs full credential use, at least one method chosen and an empty number;
            ' partial use alone never triggers it.
            focusCtrl = Me._credentialNumberTextBox
        End If

        ' On an error the control is focused before the message box, and the base handler is not
        ' called, so nothing is registered.
        If focusCtrl IsNot Nothing Then
            focusCtrl.Focus()
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Only a clean check reaches the base handler, which does the actual registration.
            MyBase.RegistButtonClickEvent(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' 共通ダイアログ「EDテキスト用(グループコンファームページ)」のオーケーボタンがクリックされた時のイベント処理
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        ' The base handler runs first; afterwards this code may still cancel through e.Cancel.
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        '----------------------------------------------------------
        'コンファーム処理
        '----------------------------------------------------------
        Dim dsName As String = _document.ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
        ' The sorted list is used only as a set of distinct area keys, each stored as both key and
        ' value.
        Dim tmp As New Generic.SortedList(Of Integer, Integer)
        ' The fixed data storage is created fresh for this check and disposed right after the
        ' scan.
        Dim fds As Belsara.FixedDataObjects.FixedDataStorage = New Belsara.FixedDataObjects.FixedDataStorage

        ' Rows whose second column equals the building's prefecture add the area key from their
        ' first column. Example: three matching rows with keys 5, 6, 5 leave {5, 6} in tmp.
        With fds.EnergySavingRegionSheet
            For i As Integer = 0 To .MaxRows - 1
                If .Item(2, i).Text = dsName Then
                    '地域区分を取得して
                    Dim z_k As Integer = CInt(.Item(1, i).Value)
                    ' The ContainsKey check is needed because Add throws on a duplicate key.
                    If tmp.ContainsKey(z_k) = False Then tmp.Add(z_k, z_k)
                End If
            Next
        End With
        ' The storage is disposed before any message box is shown, so the dialog does not hold it
        ' open.
        fds.Dispose()
        fds = Nothing

        ' The prefecture check applies only to the older timings, where an area type is stored; at
        ' the newer timings the scan result is not used.
        If Not _isOver221001 AndAlso Me._areaCheckManager.CheckedItem IsNot Nothing Then
            '地域区分がコンボに含まれているかチェック
            Dim zk As Integer = CInt(Me._areaCheckManager.CheckedItem.Tag)

            ' If the prefecture matched no rows, tmp is empty and any chosen area gives the
            ' prompt.
            If tmp.ContainsKey(zk) = False Then
                '含まれていない
                Dim dr As DialogResult = MessageBox.Show("建築物の所在地(" & dsName & ")からは選択できない地域区分が選択されています。" & ControlChars.NewLine & _
                                                            "このまま登録しますか?", _
                                                        Application.ProductName, _
                                                        MessageBoxButtons.YesNo, _
                                                        MessageBoxIcon.Exclamation, _
                                                        MessageBoxDefaultButton.Button2)

                ' The default button is No, so No, or closing the box, cancels the confirm; only
                ' an explicit Yes lets the registration go on.
                If dr <> Windows.Forms.DialogResult.Yes Then
                    'キャンセル
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' サマリー項目設定処理
    ''' </summary>
    Protected Overrides Function CreateDefaultSummary() As String
        ' The summary is built from the screen state, not from the document.
        Dim ret As String = ""

        ' Rank 0 means no rank box is checked, and then no rank text is added.
        Dim rank As Integer = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            rank = CType(Me._rankGroupCheckBox.CheckedItem.Tag, Integer)
        End If
        ' Example: rank 4 with full credential use gives "等級4", the separator, then "認定書等"; with
        ' no rank it is "認定書等" alone, with no leading separator.
        If rank > 0 Then ret = "等級" & rank.ToString
        If Me._credentialCheckBox.Checked Then ret = ret & If(ret.Length > 0, Me._summarySeparator, "") & "認定書等"

        Return ret
    End Function

    ''' <summary>
    ''' 作業用の仮構造体を取得する
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Group
        ' Each call builds a new thermal primary-energy document on _document and returns a newly
        ' added group as the working structure.
        Dim doc As New DocumentUnitThermalPrimaryEnergy(_document)
        Return doc.Groups.Add
    End Function
#End Region

#Region "公開関数"
    ''' <summary>
    ''' ページの画面状態をリセットする
    ''' </summary>
    Public Overrides Sub ResetPage()
        ' The base reset runs before the scroll position is moved back.
        MyBase.ResetPage()

        ' Setting the value to 0 scrolls the work area back to its top.
        Me._workAreaPanel.VerticalScroll.Value = 0
    End Sub
#End Region

#Region "プライベート関数"

    ''' <summary>
    ''' Every checkbox change redraws the page status; RefreshPage also calls RefreshStatus once at
    ''' its end.
    ''' </summary>
    Private Sub OnCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshStatus()
    End Sub

#End Region

#Region "パブリック関数"
    ''' <summary>
    ''' 適用する省エネ基準適用時期から最大等級値を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMaxRank(ByVal timing As Belsara.DocumentObjects.TimingOfApplicationKeys) As Integer
        ' Timings below 3 allow ranks up to 5, and any later timing allows 6; this matches
        ' RefreshPage, which shows the rank-6 box from timing 3 on.
        If CInt(timing) < 3 Then Return 5
        Return 6
    End Function
#End Region

End Class
End Namespace
