' Binds the application-building page to the document's ApplicationBuilding values, in both
' directions. RefreshPage reads stored strings into text boxes, checkboxes and combo boxes. It
' decodes packed codes for the planning zone and the fire-prevention district, and sets layout and
' editability from the project mode. StorePage writes the controls back, building the same codes
' through CityPlanAreaCode and DisasterPreventionCode. The event handlers keep some checkbox
' groups exclusive and save numeric boxes as soon as they lose focus. In change mode they also
' colour each control whose value differs from the backup copy, using modified, with KeyOf giving
' the stored key for a control.
Option Strict On

Imports System.Windows.Forms
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.ElTabelle
Imports Belsara.BaseCollections
Imports System.Drawing.Printing
Imports System.Object


Namespace ZALLALOR
    Partial Public Class ApplicationBuilding
        Inherits WorkPageFormBase

#Region "Refresh user controls"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' ページ上の表示を更新する。
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' ''' <history>
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Overrides Sub RefreshPage()
            MyBase.RefreshPage()

            ' objectString is reused as a scratch holder for each coded value read below, and is
            ' overwritten before each use.
            Dim objectString As String = ""
            'Appplicationシート適用建築物
            'NAME
            _name.Text = _document.Properties.SubjectName

            '地名
            _adressPref.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            _adressCity.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            _adressTown.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            _adressNumber.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            '表示
            _displayPref.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示都道府県)
            _displayCity.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示市区郡)
            _displayTown.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示区町村)
            _displayNumber.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示番地)

            ' The planning-zone code packs the checkbox state into one string: 1 is zone 1 alone,
            ' 2 to 4 are zone 1 with one sub-option, 23 is zone 1 with sub-options 11 and 12, and
            ' 5 and 6 are zones 2 and 3. StorePage writes the same codes, so a change to one side
            ' must be made on the other.
            ' 都市計画区域・防火地域は、保存されたコードのチェックだけにする
            For Each box As CheckBox In New CheckBox() {_cityPlanArea1, _cityPlanArea11, _cityPlanArea12, _cityPlanArea13, _cityPlanArea2, _cityPlanArea3, _disasterPrevention1, _disasterPrevention2, _disasterPrevention3}
                ' Clearing all nine boxes first matters because the decoding below only ever sets
                ' boxes, so without it a box checked for an earlier state would survive a refresh.
                ' Each change here also raises checkBox_CheckedChanged, which in change mode
                ' recolours the boxes.
                box.Checked = False
            Next
            objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.都市計画区域)
            ' An empty or unrecognised code matches no case and leaves every planning-zone box
            ' clear.
            Select Case objectString
                Case "1"
                    _cityPlanArea1.Checked = True
                Case "2"
                    _cityPlanArea1.Checked = True
                    _cityPlanArea11.Checked = True
                Case "3"
                    _cityPlanArea1.Checked = True
                    _cityPlanArea12.Checked = True
                Case "4"
                    _cityPlanArea1.Checked = True
                    _cityPlanArea13.Checked = True
                Case "5"
                    _cityPlanArea2.Checked = True
                Case "6"
                    _cityPlanArea3.Checked = True
                Case "23"
                    _cityPlanArea1.Checked = True
                    _cityPlanArea11.Checked = True
                    _cityPlanArea12.Checked = True
            End Select

            objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.防火地域)
            ' Codes 1 to 3 stand for one box each, 4 for boxes 1 and 2, 5 for 1 and 3, 6 for 2 and
            ' 3, and 7 for all three. Each box has its own test, so "5" checks boxes 1 and 3.
            ' These are the codes DisasterPreventionCode produces.
            If objectString = "1" Or objectString = "4" Or objectString = "5" Or objectString = "7" Then _disasterPrevention1.Checked = True
            If objectString = "2" Or objectString = "4" Or objectString = "6" Or objectString = "7" Then _disasterPrevention2.Checked = True
            If objectString = "3" Or objectString = "5" Or objectString = "6" Or objectString = "7" Then _disasterPrevention3.Checked = True

            'Application3 適用建築物  敷地条件
            _lotArea.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.敷地面積)

            ' Application4 適用建築物  総戸数（on laod)
            objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建て方)
            ' The residential type is stored as the enum member's name. Neither box is cleared
            ' here, so a value that matches neither name leaves both boxes in their present state.
            Select Case objectString
                Case ResidentialTypeKeys.共同住宅等.ToString()
                    _houseApartment.Checked = True
                Case ResidentialTypeKeys.長屋.ToString()
                    _houseTerrace.Checked = True
            End Select
            ' 建築面積
            _constructionArea.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建築面積)
            '総面積
            _totalArea.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.延べ面積)
            '一般表示設定
            Dim rc As Boolean
            ' In change mode (変更) the two unit-count boxes become read-only and are filled from
            ' computed values. In any other mode they are editable and show the counts stored in
            ' ApplicationBuilding.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                rc = False

                ' rc is False in this branch, so all seven labels show. In the other branch rc is
                ' True, so the two H labels show and the five Chg controls are hidden.
                _HUnitAmount.Visible = Not rc
                _HTargetAmount.Visible = Not rc

                _ChgAtoHUnitAmount.Visible = Not rc
                _ChgAtoHTargetAmount.Visible = Not rc
                _ChgMaeHTargetAmount.Visible = Not rc
                _ChgMaetargetAmount.Visible = Not rc
                _ChgMaeTTargetAmount.Visible = Not rc

                '評価対象戸数 用
                Dim modifyKubun As Integer = _document.ApplicationChangeOutline.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分)
                ' A range kind of 2 takes the old target count from the change outline's stored
                ' count. Any other value, including a missing one read as 0, uses the quantity
                ' held by ModifyRooms.
                If modifyKubun = 2 Then
                    '旧対象戸数（過去計算ファイルの対象戸数）設定
                    _ChgMaetargetAmount.Text = _document.ApplicationChangeOutline.GetValue(DocumentApplicationChangeOutlineKeys.変更住戸数)
                Else
                    '旧対象戸数（過去計算ファイルの対象戸数）設定
                    _ChgMaetargetAmount.Text = _document.ModifyRooms.Quantity.ToString
                End If

                '変更 ReadOnly=True 時は 対象戸数設定 と 計算結果で集計した住戸数をセットする
                _targetAmount.ReadOnly = True
                '変更対象戸数値を設定
                _targetAmount.Text = _document.ModifyRooms.ValidUnits.ToString

                '建物全体 用
                _unitAmount.ReadOnly = True
                '現戸数をセットする
                Dim setCnt As Integer = 0
                ' The current count is taken from the active document reached through _root by
                ' counting rooms of type 住戸. For example, a diagram with 12 dwelling rooms and 3
                ' other rooms shows 12.
                For Each room As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        setCnt += 1
                    End If
                Next
                _unitAmount.Text = setCnt.ToString

            Else
                rc = True

                _HUnitAmount.Visible = rc
                _HTargetAmount.Visible = rc

                _ChgAtoHUnitAmount.Visible = Not rc
                _ChgAtoHTargetAmount.Visible = Not rc
                _ChgMaeHTargetAmount.Visible = Not rc
                _ChgMaetargetAmount.Visible = Not rc
                _ChgMaeTTargetAmount.Visible = Not rc

                '評価対象戸数
                _targetAmount.ReadOnly = False
                ' Outside change mode both counts are the values the user typed earlier, written
                ' back by StorePage or numberBox_LostFocus.
                _targetAmount.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
                '戸数
                _unitAmount.ReadOnly = False
                _unitAmount.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)
            End If

            '高さ
            '最高高さ
            _tatalHeight.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の高さ)
            ' 最高軒の高さ
            _caughtHeight.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ)
            ' upperFloor
            _upperFloor.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地上)
            ' The basement box reads its stored value only when the ApplicationBuilding dictionary
            ' holds an entry under key 119. Otherwise it shows "0".
            If _document.ApplicationBuilding.DataDictionary.ContainsKey(119) Then
                _lowerFloor.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地下)
            Else
                _lowerFloor.Text = "0"
            End If

            '構造
            objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.構造)
            ' The structure is stored as the item's integer key in text form. Each combo item's
            ' key is converted to a string and compared, and the first match is selected. A
            ' non-numeric or empty value clears the selection. A numeric value that matches no
            ' item leaves the current selection as it was.
            If IsNumeric(objectString) Then
                For Each buildingItem As Object In _structure.Items
                    Dim item1 As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)
                    item1 = CType(buildingItem, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))
                    ' The cast through FixedKeyObjectItemBase reaches the Key property. Converting
                    ' the key through Integer turns it into plain digits, so a key with value 3
                    ' compares as "3", the same form StorePage writes.
                    Dim curkey As String = CType(CType(item1, FixedKeyObjectItemBase(Of ConstructionDetailTypes, ConstructionDetailTypeKeys, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))).Key, Integer).ToString
                    If curkey = objectString Then
                        _structure.SelectedItem = buildingItem
                        Exit For
                    End If
                Next
            Else
                _structure.SelectedIndex = -1
            End If
            '一部
            objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.一部)
            ' The same key lookup is used for the 一部 combo, whose items are the same type as the
            ' structure combo's items.
            If IsNumeric(objectString) Then
                For Each buildingItem As Object In _aPartOf.Items
                    Dim item1 As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)
                    item1 = CType(buildingItem, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))
                    Dim curkey As String = CType(CType(item1, FixedKeyObjectItemBase(Of ConstructionDetailTypes, ConstructionDetailTypeKeys, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))).Key, Integer).ToString
                    If curkey = objectString Then
                        _aPartOf.SelectedItem = buildingItem
                        Exit For
                    End If
                Next
            Else
                _aPartOf.SelectedIndex = -1
            End If

            '書く
            _relation1.Checked = (_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_持家) = "1")
            _relation2.Checked = (_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_賃貸) = "1")
            _relation3.Checked = (_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_給与住宅) = "1")
            _relation4.Checked = (_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_分譲住宅) = "1")
            ' その他必要な事項
            _otherItem.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.その他必要な事項)
            _memo.Text = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.備考)

            ' The positions below are the designer's (AutoScaleDimensions 6x12). The form has scaled
            ' its controls to its font, so they take the same factor: 1 with the designed font, 7/6
            ' under Mono with DejaVu Sans, where they would otherwise stand some 120 pixels too high.
            Dim factor As New SizeF(CurrentAutoScaleDimensions.Width / 6.0F, CurrentAutoScaleDimensions.Height / 12.0F)
            ' The owned-house panel and its label show only when three conditions hold: the
            ' summary dictionary has key 1620, the summary's 長期使用構造等であることの確認の要否 flag is true, and
            ' TimingOfApplication is at least 4. StorePage tests the same three conditions before
            ' writing 区分所有住宅の該当.
            If _document.ApplicationSummary.DataDictionary.ContainsKey(1620) AndAlso _
                _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) = True AndAlso _
                _document.Properties.TimingOfApplication >= 4 Then

                _areaOwnedHousePanel.Visible = True
                ' Adding AutoScrollPosition.Y, which is zero or negative when the panel is
                ' scrolled, turns a content position into a client position. With factor 1 and the
                ' panel scrolled down 100 pixels, the panel is placed at 731 - 100 = 631, the same
                ' spot in the scrolled content.
                _areaOwnedHousePanel.Location = New Point(CInt(376 * factor.Width), CInt(731 * factor.Height) + _workAreaPanel.AutoScrollPosition.Y)
                _memo.Location = New Point(CInt(376 * factor.Width), CInt(761 * factor.Height) + _workAreaPanel.AutoScrollPosition.Y)
                ' With the panel shown the memo starts at 761 and is 35 high. Without it, it
                ' starts at 736 and is 60 high. Both end at 796 design units, so only the memo's
                ' top moves.
                _memo.Size = New Size(CInt(319 * factor.Width), CInt(35 * factor.Height))
                _areaOwnedHouseExplanationLabel.Visible = True
                _areaOwnedHouseExplanationLabel.Location = New Point(CInt(708 * factor.Width), CInt(738 * factor.Height) + _workAreaPanel.AutoScrollPosition.Y)

                objectString = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当)
                ' The stored value is the text "True" or "False". Anything else, including empty,
                ' leaves both boxes as they were.
                Select Case objectString
                    Case Is = "True"
                        _areaOwnedHouseCheckBox.Checked = True
                    Case Is = "False"
                        _noAreaOwnedHouseCheckBox.Checked = True
                End Select
            Else
                _areaOwnedHousePanel.Visible = False
                _areaOwnedHouseExplanationLabel.Visible = False
                _memo.Location = New Point(CInt(376 * factor.Width), CInt(736 * factor.Height) + _workAreaPanel.AutoScrollPosition.Y)
                _memo.Size = New Size(CInt(319 * factor.Width), CInt(60 * factor.Height))
            End If

            '変更の場合、入力不可とする
            Dim inputEnabled As Boolean = True
            ' In change mode the residential type and both structure combos are disabled, while
            ' the text boxes stay editable.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                inputEnabled = False
            End If
            '建て方
            _houseApartment.Enabled = inputEnabled
            _houseTerrace.Enabled = inputEnabled
            '構造
            _structure.Enabled = inputEnabled
            '一部
            _aPartOf.Enabled = inputEnabled

            ' Only direct children of _workAreaPanel are visited, so a text box nested in another
            ' container keeps its colour. A box gets the highlight colour whenever
            ' InstrExternalStr returns 0 or more for its text, and the window colour otherwise.
            For Each ctrl As Control In _workAreaPanel.Controls
                If TypeOf (ctrl) Is TextBox Then
                    Dim tb As TextBox = DirectCast(ctrl, TextBox)
                    If ZALLALORConstants.InstrExternalStr(tb.Text) >= 0 Then
                        tb.BackColor = ExternalStrBackColor
                    Else
                        tb.BackColor = SystemColors.Window
                    End If
                End If
            Next

        End Sub
#End Region

#Region "Store user controls"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' ページ上の変更をフォームに保存する。
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' ''' <history>
        ''' </history>
        ''' -----------------------------------------------------------------------------
        Public Overrides Sub StorePage()
            MyBase.StorePage()

            Dim objectString As String = ""
            '名称
            _document.Properties.SubjectName = _name.Text.Trim()
            ' 地名地番
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名都道府県, _adressPref.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名市区郡, _adressCity.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名区町村, _adressTown.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名番地, _adressNumber.Text.Trim())
            '表示
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.表示都道府県, _displayPref.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.表示市区郡, _displayCity.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.表示区町村, _displayTown.Text.Trim())
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.表示番地, _displayNumber.Text.Trim())
            ' 都市計画区域
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.都市計画区域, CityPlanAreaCode())
            ' 防火地域
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.防火地域, DisasterPreventionCode())
            ' 敷地面積
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.敷地面積, _lotArea.Text.Trim())
            '建て方
            If _houseApartment.Checked Then _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.建て方, ResidentialTypeKeys.共同住宅等.ToString())
            ' If both boxes were somehow checked, this later line would win.
            ' checkBox_CheckedChanged normally keeps the two exclusive.
            If _houseTerrace.Checked Then _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.建て方, ResidentialTypeKeys.長屋.ToString())
            ' 建築面積
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.建築面積, _constructionArea.Text.Trim())
            ' 延べ面積
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.延べ面積, _totalArea.Text.Trim())
            ' 建物全体
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.建物全体, _unitAmount.Text.Trim())
            ' 評価対象戸数
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.評価対象戸数, _targetAmount.Text.Trim())


            ' 建物などの高さ
            '最高高さ
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.最高の高さ, _tatalHeight.Text.Trim())
            ' 最高軒の高さ
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.最高の軒の高さ, _caughtHeight.Text.Trim())
            ' upperFloor
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, _upperFloor.Text.Trim())
            ' 地下
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地下, _lowerFloor.Text.Trim())
            ' SelectedIndex -1 means nothing is selected, and an empty string is stored.
            ' RefreshPage reads that back as non-numeric and clears the selection again.
            If _structure.SelectedIndex <> -1 Then
                Dim xx As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)
                xx = CType(_structure.SelectedItem, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))
                _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, _
                                                        CType(CType(xx, FixedKeyObjectItemBase(Of ConstructionDetailTypes, ConstructionDetailTypeKeys, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))).Key, Integer).ToString)
            Else
                _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "")
            End If
            If _aPartOf.SelectedIndex <> -1 Then
                Dim xx As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)
                xx = CType(_aPartOf.SelectedItem, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))
                _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.一部, _
                                                        CType(CType(xx, FixedKeyObjectItemBase(Of ConstructionDetailTypes, ConstructionDetailTypeKeys, DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys))).Key, Integer).ToString)
            Else
                _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.一部, "")
            End If

            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.利用関係_持家, If(_relation1.Checked, "1", ""))
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.利用関係_賃貸, If(_relation2.Checked, "1", ""))
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.利用関係_給与住宅, If(_relation3.Checked, "1", ""))
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.利用関係_分譲住宅, If(_relation4.Checked, "1", ""))
            ' その他必要な事項
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.その他必要な事項, _otherItem.Text.Trim())
            '備考
            _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.備考, _memo.Text.Trim())

            ' Only a checked box writes a value, so when neither is checked, or when the
            ' conditions fail, the stored 区分所有住宅の該当 keeps its previous value.
            If _document.ApplicationSummary.DataDictionary.ContainsKey(1620) AndAlso _
                _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) = True AndAlso _
                _document.Properties.TimingOfApplication >= 4 Then
                '区分所有住宅の該当
                If _areaOwnedHouseCheckBox.Checked Then
                    _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当, "True")
                End If
                If _noAreaOwnedHouseCheckBox.Checked Then
                    _document.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当, "False")
                End If
            End If

        End Sub
#End Region

#Region "Utility"
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' 単一の数字かどうかを判定する
        ''' </summary>
        ''' <param name="target">対象の文字列</param>
        ''' <returns>判定結果</returns>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Function IsNumber(ByVal target As String) As Boolean
            ' Only the first character is tested, with a dot in front. "7a" becomes ".7", which is
            ' numeric. "a7" becomes ".a", which is not.
            target = Mid(target, 1, 1)
            Return IsNumeric("." & target)
        End Function

        ''' <summary>都市計画区域のチェック状態を、文書に保存する値にする</summary>
        Private Function CityPlanAreaCode() As String
            Dim objectString As String = ""
            ' Select Case True takes the first checked box in the order listed, so zone 1 wins
            ' over zones 2 and 3. Within zone 1, sub-option 11 wins over 12, and 12 over 13. For
            ' example, boxes 1, 11 and 13 checked give "2", and 13 is not recorded. With nothing
            ' checked the result is an empty string.
            Select Case True
                Case _cityPlanArea1.Checked
                    Select Case True
                        Case _cityPlanArea11.Checked
                            objectString = "2"
                            ' Sub-options 11 and 12 together give "23", which RefreshPage decodes
                            ' back to boxes 1, 11 and 12.
                            If _cityPlanArea12.Checked Then objectString = "23"
                        Case _cityPlanArea12.Checked
                            objectString = "3"
                            If _cityPlanArea11.Checked Then objectString = "23"
                        Case _cityPlanArea13.Checked
                            objectString = "4"
                        Case Else
                            objectString = "1"
                    End Select
                Case _cityPlanArea2.Checked
                    objectString = "5"
                Case _cityPlanArea3.Checked
                    objectString = "6"
            End Select
            Return objectString
        End Function

        ''' <summary>防火地域のチェック状態を、文書に保存する値にする</summary>
        Private Function DisasterPreventionCode() As String
            Dim objectString As String = ""
            ' The result is the combination code RefreshPage decodes. Box 1 with 2 gives "4", 1
            ' with 3 gives "5", 2 with 3 gives "6", all three give "7", and none gives an empty
            ' string.
            Select Case True
                Case _disasterPrevention1.Checked
                    Select Case True
                        Case _disasterPrevention2.Checked
                            If _disasterPrevention3.Checked Then
                                objectString = "7"
                            Else
                                objectString = "4"
                            End If
                        Case _disasterPrevention3.Checked
                            objectString = "5"
                        Case Else
                            objectString = "1"
                    End Select
                Case _disasterPrevention2.Checked
                    If _disasterPrevention3.Checked Then
                        objectString = "6"
                    Else
                        objectString = "2"
                    End If
                Case _disasterPrevention3.Checked
                    objectString = "3"
            End Select
            Return objectString
        End Function
#End Region

#Region "Check for modifing"
        ' Return true if the value is modified
        Private Function modified(ByVal targetKey As DocumentApplicationBuildingKeys, Optional ByVal currentValue As String = "") As Boolean
            ' The comparison is against the backup copy of ApplicationBuilding and is exact, so
            ' case and spaces count. If currentValue is omitted, the result is true whenever the
            ' backup value is not empty.
            Dim str As String
            str = _document.BackupApplicationBuilding.GetValue(targetKey)
            Return currentValue <> str
        End Function
#End Region

#Region "Event Handling"

        ''' <summary>
        ''' On load, each hint text is attached to a group's header label and to its input controls,
        ''' so hovering over any of them shows the same tip. Focus is then placed on the prefecture
        ''' box.
        ''' </summary>
        Private Sub ApplicationBuilding_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            Dim tips As String
            With tipsForBuilding
                tips = ""
                tips += "地名地番と併せて住居表示が定まっているときは、当該住居表示を記載してください。"
                .SetToolTip(_Hdisplay, tips)
                .SetToolTip(_HdisplayPref, tips)
                .SetToolTip(_displayPref, tips)
                .SetToolTip(_HdisplayCity, tips)
                .SetToolTip(_displayCity, tips)
                .SetToolTip(_HdisplayTown, tips)
                .SetToolTip(_displayTown, tips)
                .SetToolTip(_HdisplayNumber, tips)
                .SetToolTip(_displayNumber, tips)

                tips = ""
                tips += "建築物の敷地が都市計画区域、準都市計画区域又はこれらの区域以外の区域のうち２以上の区域にわたる" & vbCrLf
                tips += "場合においては、当該敷地の過半の属する区域について記入してください。なお、当該敷地が３の区域に" & vbCrLf
                tips += "わたる場合で、かつ、当該敷地の過半の属する区域がない場合においては、都市計画区域又は準都市計画" & vbCrLf
                tips += "区域のうち、当該敷地の属する面積が大きい区域について記入してください。"
                .SetToolTip(_HCityPlanArea, tips)
                .SetToolTip(_cityPlanArea1, tips)
                .SetToolTip(_cityPlanArea2, tips)
                .SetToolTip(_cityPlanArea3, tips)
                .SetToolTip(_cityPlanAreaBase, tips)

                tips = ""
                tips += "建築物の敷地が防火地域、準防火地域又は指定のない区域のうち２以上の地域又は区域にわたるときは、" & vbCrLf
                tips += "それぞれの地域又は区域について記入してください。"
                .SetToolTip(_HDisasterPrevention, tips)
                .SetToolTip(_disasterPrevention1, tips)
                .SetToolTip(_disasterPrevention2, tips)
                .SetToolTip(_disasterPrevention3, tips)

                tips = ""
                tips += "持家：建築主が自ら居住する目的で建築する住宅" & vbCrLf
                tips += "貸家：建築主が賃貸する目的で建築する住宅" & vbCrLf
                tips += "給与住宅：会社、官公署等がその社員、職員等を居住させる目的で建築する住宅" & vbCrLf
                tips += "分譲住宅：建売り又は分譲の目的で建築する住宅"
                .SetToolTip(_HRelation, tips)
                .SetToolTip(_relation1, tips)
                .SetToolTip(_relation2, tips)
                .SetToolTip(_relation3, tips)
                .SetToolTip(_relation4, tips)

                tips = ""
                tips += "評価に当たり特に注意を要する事項等を記載してください。"
                .SetToolTip(_HOtherItem, tips)
                .SetToolTip(_otherItem, tips)

                tips = ""
                tips += "【変更申請の場合のみ】" & vbCrLf
                tips += "「建築物に関する事項」の変更があった場合は、ここに変更の概要について記載してください。"
                .SetToolTip(_HMemo, tips)
                .SetToolTip(_memo, tips)
            End With
            _adressPref.Focus()
        End Sub

        Private Sub _name_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _name.TextChanged
            ' The name is compared with the backup property's SubjectName rather than through
            ' modified, because it lives in Properties rather than ApplicationBuilding.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                Dim backupValue As String = _document.BackupProperty.SubjectName
                _name.ForeColor = If(backupValue = _name.Text, ZALLALORConstants.ForeColorNormal, ZALLALORConstants.ForeColorModify)
            End If
        End Sub

        ''' <summary>
        ''' The prefecture box has its own handler because KeyOf has no case for it and would
        ''' otherwise map it to 備考.
        ''' </summary>
        Private Sub _adressPref_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _adressPref.SelectedIndexChanged
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                _adressPref.ForeColor = If(modified(DocumentApplicationBuildingKeys.地名都道府県, _adressPref.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End If
        End Sub

        ''' <summary>
        ''' One handler serves every text box and the _displayPref combo. KeyOf supplies the key to
        ''' compare against. The untrimmed text is compared, so a trailing space alone shows as a
        ''' change.
        ''' </summary>
        Private Sub inputBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _adressCity.TextChanged, _adressTown.TextChanged, _adressNumber.TextChanged, _displayPref.SelectedIndexChanged, _displayCity.TextChanged, _displayTown.TextChanged, _displayNumber.TextChanged, _lotArea.TextChanged, _constructionArea.TextChanged, _totalArea.TextChanged, _unitAmount.TextChanged, _targetAmount.TextChanged, _tatalHeight.TextChanged, _caughtHeight.TextChanged, _upperFloor.TextChanged, _lowerFloor.TextChanged, _otherItem.TextChanged, _memo.TextChanged
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                Dim box As Control = DirectCast(sender, Control)
                box.ForeColor = If(modified(KeyOf(box), box.Text), ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
            End If
        End Sub

        ''' <summary>
        ''' This saves each numeric box directly when it loses focus, without waiting for StorePage.
        ''' For example, "12.5" is kept and "abc" is cleared to an empty string. Clearing the text
        ''' raises TextChanged, which recolours the box in change mode.
        ''' </summary>
        Private Sub numberBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _lotArea.LostFocus, _constructionArea.LostFocus, _totalArea.LostFocus, _unitAmount.LostFocus, _targetAmount.LostFocus, _tatalHeight.LostFocus, _caughtHeight.LostFocus, _upperFloor.LostFocus, _lowerFloor.LostFocus
            ' 数値でない入力は消してから、文書に保存する
            Dim box As TextBox = DirectCast(sender, TextBox)
            If Not IsNumeric(box.Text) Then box.Text = ""
            _document.ApplicationBuilding.SetValue(KeyOf(box), box.Text.Trim())
        End Sub

        Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _cityPlanArea1.CheckedChanged, _cityPlanArea11.CheckedChanged, _cityPlanArea12.CheckedChanged, _cityPlanArea13.CheckedChanged, _cityPlanArea2.CheckedChanged, _cityPlanArea3.CheckedChanged, _disasterPrevention1.CheckedChanged, _disasterPrevention2.CheckedChanged, _disasterPrevention3.CheckedChanged, _houseApartment.CheckedChanged, _houseTerrace.CheckedChanged, _relation1.CheckedChanged, _relation2.CheckedChanged, _relation3.CheckedChanged, _relation4.CheckedChanged, _areaOwnedHouseCheckBox.CheckedChanged, _noAreaOwnedHouseCheckBox.CheckedChanged
            Dim box As CheckBox = DirectCast(sender, CheckBox)
            ' 一つだけ選ぶ項目(都市計画区域、建て方、区分所有住宅の該当)は、ほかのチェックを外す
            If box.Checked Then
                ' Only these three groups are exclusive. The zone-1 sub-options, the
                ' fire-prevention boxes and the relation boxes can be combined freely. Unchecking
                ' the other boxes raises this handler again with Checked False, which skips this
                ' loop, so the recursion stops there.
                For Each group As CheckBox() In New CheckBox()() {New CheckBox() {_cityPlanArea1, _cityPlanArea2, _cityPlanArea3}, New CheckBox() {_houseApartment, _houseTerrace}, New CheckBox() {_areaOwnedHouseCheckBox, _noAreaOwnedHouseCheckBox}}
                    If Array.IndexOf(group, box) >= 0 Then
                        For Each other As CheckBox In group
                            If other IsNot box Then other.Checked = False
                        Next
                    End If
                Next
            End If
            ' The modified flags are computed from each group's encoded value, not from the single
            ' box. Every box in a group therefore takes the same colour, and a box is coloured
            ' even when only a sibling changed.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                Dim cityPlan As Boolean = modified(DocumentApplicationBuildingKeys.都市計画区域, CityPlanAreaCode())
                Dim disaster As Boolean = modified(DocumentApplicationBuildingKeys.防火地域, DisasterPreventionCode())
                Dim residential As Boolean = modified(DocumentApplicationBuildingKeys.建て方, If(_houseApartment.Checked, ResidentialTypeKeys.共同住宅等.ToString(), If(_houseTerrace.Checked, ResidentialTypeKeys.長屋.ToString(), "")))
                Dim areaOwned As Boolean = modified(DocumentApplicationBuildingKeys.区分所有住宅の該当, If(_areaOwnedHouseCheckBox.Checked, "True", If(_noAreaOwnedHouseCheckBox.Checked, "False", "")))
                ' The map is rebuilt on every call, pairing each checkbox with its group's flag.
                ' Each relation box is compared on its own key.
                For Each pair As KeyValuePair(Of CheckBox, Boolean) In New Dictionary(Of CheckBox, Boolean) From {
                    {_cityPlanArea1, cityPlan}, {_cityPlanArea11, cityPlan}, {_cityPlanArea12, cityPlan}, {_cityPlanArea13, cityPlan}, {_cityPlanArea2, cityPlan}, {_cityPlanArea3, cityPlan},
                    {_disasterPrevention1, disaster}, {_disasterPrevention2, disaster}, {_disasterPrevention3, disaster},
                    {_houseApartment, residential}, {_houseTerrace, residential}, {_areaOwnedHouseCheckBox, areaOwned}, {_noAreaOwnedHouseCheckBox, areaOwned},
                    {_relation1, modified(DocumentApplicationBuildingKeys.利用関係_持家, If(_relation1.Checked, "1", ""))},
                    {_relation2, modified(DocumentApplicationBuildingKeys.利用関係_賃貸, If(_relation2.Checked, "1", ""))},
                    {_relation3, modified(DocumentApplicationBuildingKeys.利用関係_給与住宅, If(_relation3.Checked, "1", ""))},
                    {_relation4, modified(DocumentApplicationBuildingKeys.利用関係_分譲住宅, If(_relation4.Checked, "1", ""))}}
                    pair.Key.ForeColor = If(pair.Value, ZALLALORConstants.ForeColorModify, ZALLALORConstants.ForeColorNormal)
                Next
            End If
        End Sub

        ''' <summary>入力欄の値を保存する文書のキー</summary>
        Private Function KeyOf(ByVal box As Control) As DocumentApplicationBuildingKeys
            ' Controls are matched by reference. Any control not listed, including _memo and
            ' _adressPref, falls through to 備考. A new text box wired to the handlers above
            ' therefore needs its own case here, or it would read and write 備考.
            Select Case True
                Case box Is _adressCity : Return DocumentApplicationBuildingKeys.地名市区郡
                Case box Is _adressTown : Return DocumentApplicationBuildingKeys.地名区町村
                Case box Is _adressNumber : Return DocumentApplicationBuildingKeys.地名番地
                Case box Is _displayPref : Return DocumentApplicationBuildingKeys.表示都道府県
                Case box Is _displayCity : Return DocumentApplicationBuildingKeys.表示市区郡
                Case box Is _displayTown : Return DocumentApplicationBuildingKeys.表示区町村
                Case box Is _displayNumber : Return DocumentApplicationBuildingKeys.表示番地
                Case box Is _lotArea : Return DocumentApplicationBuildingKeys.敷地面積
                Case box Is _constructionArea : Return DocumentApplicationBuildingKeys.建築面積
                Case box Is _totalArea : Return DocumentApplicationBuildingKeys.延べ面積
                Case box Is _unitAmount : Return DocumentApplicationBuildingKeys.建物全体
                Case box Is _targetAmount : Return DocumentApplicationBuildingKeys.評価対象戸数
                Case box Is _tatalHeight : Return DocumentApplicationBuildingKeys.最高の高さ
                Case box Is _caughtHeight : Return DocumentApplicationBuildingKeys.最高の軒の高さ
                Case box Is _upperFloor : Return DocumentApplicationBuildingKeys.地上
                Case box Is _lowerFloor : Return DocumentApplicationBuildingKeys.地下
                Case box Is _otherItem : Return DocumentApplicationBuildingKeys.その他必要な事項
                Case Else : Return DocumentApplicationBuildingKeys.備考
            End Select
        End Function
#End Region

    End Class
End Namespace
