' Moves a form of common-area accessibility ratings (corridor, stairs, elevator) between its check
' boxes and the active unit document. RefreshPage calls SetData to push stored values into the
' controls, then SaveControlValues and ConnectDescription. StorePage empties the destination
' group's dictionary and writes back only what is checked, so keys for unchecked boxes end up
' absent. Both directions branch on the rank held by the rank check-box group: rank 5 and rank 3
' use extra width fields, and a rank of 1 or none stores only a few corridor and stair flags. The
' group-confirm handler asks before a rank 3+ design with an elevator is applied to units on the
' building entrance floor.
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class UnitOldPersonCommon
    Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Fills the check boxes from the active document. Apart from the corridor not-applicable box,
    ''' it only ever sets boxes to checked, never clears them, so it relies on the controls starting
    ''' unchecked.
    ''' </summary>
    Protected Sub SetData()
        ' Without both a group and a document there is nothing to show; this exit also skips
        ' LoadDescription at the end.
        If ActiveGroup Is Nothing OrElse ActiveUnitDocument Is Nothing Then Exit Sub

        ' DirectCast throws if the active document is of another type, so this page must only be
        ' bound to DocumentUnitOldPersonCommon.
        Dim doc As DocumentUnitOldPersonCommon = DirectCast(ActiveUnitDocument, DocumentUnitOldPersonCommon)
        ' When the whole item is marked not applicable, every detail value is ignored and only
        ' that box is checked.
        If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.該当なし) Then
            _notApplicableCheckBox.Checked = True
        Else
            'ランク
            Dim tempINT32 As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)

            ' A rank of zero or less selects nothing in the rank group. The rank is also kept in
            ' tempINT32 for the width branches further down.
            If tempINT32 > 0 Then
                ' The rank is matched against the Tag of the check boxes in the group; if no box
                ' carries that tag, nothing is selected.
                Dim item As System.Windows.Forms.CheckBox = _rankGroupCheckBox.FindItemByTag(tempINT32, True)
                If Not item Is Nothing Then item.Checked = True
            End If

            '共用廊下
            Dim tempBOOL As Boolean = doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし)

            ' This box is assigned directly, so it can also be unchecked here, unlike the boxes
            ' below.
            _passageNotApplicableCheckBox.Checked = tempBOOL

            ' Corridor details load only when the corridor is applicable, matching StorePage,
            ' which writes them only in that case.
            If tempBOOL = False Then
                '経路上の段差なし
                If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_経路上の段差なし) Then _nonDifferenceLevelCheckBox.Checked = True
                '床の段差
                Dim floorLevel As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差)

                ' Paired boxes act like a choice: the stored number is compared with each box's
                ' Tag and the first match is checked. For example, a stored value equal to box 2's
                ' Tag checks only box 2, and a value matching neither tag leaves both unchecked.
                If CInt(_differenceLevelCheckBox1.Tag) = floorLevel Then
                    _differenceLevelCheckBox1.Checked = True
                ElseIf CInt(_differenceLevelCheckBox2.Tag) = floorLevel Then
                    _differenceLevelCheckBox2.Checked = True
                End If
                '歩行補助手摺設置
                If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_歩行補助手摺設置) Then _walkAuxiliaryHandrailCheckBox.Checked = True
                '開放廊下転落防止手摺
                Dim passageAntiFall As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺)

                If CInt(_passageAntiFallCheckBox1.Tag) = passageAntiFall Then
                    _passageAntiFallCheckBox1.Checked = True
                ElseIf CInt(_passageAntiFallCheckBox2.Tag) = passageAntiFall Then
                    _passageAntiFallCheckBox2.Checked = True
                End If

                ' The meaning of the two width boxes depends on the rank. At rank 5, box 1 maps to
                ' 幅員等 and box 2 to 幅員等_基準法.
                If tempINT32 = 5 Then
                    If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等) Then _passageWidthCheckBox1.Checked = True
                    If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法) Then _passageWidthCheckBox2.Checked = True
                    '幅員等(_passageWidthCheckBox1)は幅員
                Else
                    ' At any other rank only box 1 is used, and it shows the 幅員等_基準法 flag. This is
                    ' the same mapping StorePage writes back.
                    If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法) Then _passageWidthCheckBox1.Checked = True
                End If
            End If

            '共用階段
            If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし) Then
                _nonSharingStairsCheckBox.Checked = True
            Else
                '勾配等
                Dim slope As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等)
                If CInt(_slopeCheckBox1.Tag) = slope Then
                    _slopeCheckBox1.Checked = True
                ElseIf CInt(_slopeCheckBox2.Tag) = slope Then
                    _slopeCheckBox2.Checked = True
                End If
                '蹴込み
                Dim riser As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み)
                If CInt(_riserCheckBox1.Tag) = riser Then
                    _riserCheckBox1.Checked = True
                ElseIf CInt(_riserCheckBox2.Tag) = riser Then
                    _riserCheckBox2.Checked = True
                End If
                '形式等1
                Dim form As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等1)
                ' Each 形式等 box is an independent single option with its own key. It is checked
                ' only when the stored number equals its Tag.
                If CInt(_formCheckBox1.Tag) = form Then _formCheckBox1.Checked = True
                '形式等2
                form = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等2)
                If CInt(_formCheckBox2.Tag) = form Then _formCheckBox2.Checked = True
                '形式等3
                form = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等3)
                If CInt(_formCheckBox3.Tag) = form Then _formCheckBox3.Checked = True
                '昇降補助手摺
                Dim upDownAuxiliary As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_昇降補助手摺)
                If CInt(_upDownAuxiliaryCheckBox.Tag) = upDownAuxiliary Then _upDownAuxiliaryCheckBox.Checked = True
                '外部開放廊下転落防止手摺
                Dim antiFallHandrail As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺)
                If CInt(_antiFallHandrailCheckBox1.Tag) = antiFallHandrail Then
                    _antiFallHandrailCheckBox1.Checked = True
                ElseIf CInt(_antiFallHandrailCheckBox2.Tag) = antiFallHandrail Then
                    _antiFallHandrailCheckBox2.Checked = True
                End If
                '基準法
                If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法) = True Then _definitiveMethodCheckBox.Checked = True
                '有効幅員900mm以上
                If tempINT32 = 3 Then
                    ' The 900mm width box is read only at rank 3, just as StorePage writes it only
                    ' at rank 3.
                    If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_有効幅員900mm以上) = True Then _widthCheckBox.Checked = True
                End If
            End If
            'エレベーター
            If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_該当なし) Then
                _nonElevatorCheckBox.Checked = True
            Else
                '利用
                Dim elevatorUse As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用)
                If CInt(_elevatorUseCheckBox1.Tag) = elevatorUse Then
                    _elevatorUseCheckBox1.Checked = True
                ElseIf CInt(_elevatorUseCheckBox2.Tag) = elevatorUse Then
                    _elevatorUseCheckBox2.Checked = True
                End If
                '仕様1
                Dim elevatorSpec As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様1)
                ' The two spec boxes are independent; each is checked when its own key equals its
                ' Tag.
                If CInt(_elevatorSpecCheckBox1.Tag) = elevatorSpec Then _elevatorSpecCheckBox1.Checked = True
                '仕様2
                elevatorSpec = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様2)
                If CInt(_elevatorSpecCheckBox2.Tag) = elevatorSpec Then _elevatorSpecCheckBox2.Checked = True
                'ホールの広さ
                If doc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_ホールの広さ) = True Then _elevatorHallCheckBox.Checked = True
                '床段差
                Dim elevatorLevel As Int32 = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の床段差等)
                ' Box 1 is fed from the floor-step key, while boxes 2 and 3 form a pair fed from
                ' the separate height-difference key.
                If CInt(_elevatorDifferenceLevelCheckBox1.Tag) = elevatorLevel Then _elevatorDifferenceLevelCheckBox1.Checked = True
                '高低差
                elevatorLevel = doc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差)

                If CInt(_elevatorDifferenceLevelCheckBox2.Tag) = elevatorLevel Then
                    _elevatorDifferenceLevelCheckBox2.Checked = True
                ElseIf CInt(_elevatorDifferenceLevelCheckBox3.Tag) = elevatorLevel Then
                    _elevatorDifferenceLevelCheckBox3.Checked = True
                End If
            End If
        End If
        ' Runs whether or not the item is marked not applicable, so the description panel always
        ' reflects the document once the early checks have passed.
        LoadDescription(_descriptionPanel, ActiveUnitDocument)
        doc = Nothing
    End Sub

    ''' <summary>
    ''' Redraws the page from the document. The order matters: the base refresh first, then SetData,
    ''' then SaveControlValues, which sees the values just loaded, and finally ConnectDescription.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        SetData()
        Me.SaveControlValues()
        ConnectDescription(_descriptionPanel)
    End Sub

    ''' <summary>
    ''' The description panel is released first and then saved into the active document.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ReleaseDescription(_descriptionPanel)
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
    End Sub

    ''' <summary>
    ''' Rebuilds the document's data from the controls. Because the dictionary is cleared first, a
    ''' key is present afterwards only if its box is checked on this save.
    ''' </summary>
    Public Overrides Sub StorePage()
        ' When saving is cancelled, nothing is stored, not even the base page's values.
        If CancelStorePage = True Then Exit Sub
        MyBase.StorePage()

        ' Needs both the document and its destination group, because the group's dictionary is
        ' what gets cleared and refilled.
        If ActiveUnitDocument Is Nothing OrElse ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub

        Dim doc As DocumentUnitOldPersonCommon = DirectCast(ActiveUnitDocument, DocumentUnitOldPersonCommon)
        ' Clearing discards every earlier key, including ones for sections not written below. A
        ' later SetData then reads those keys as not set.
        doc.DestGroup.DataDictionary.Clear()

        ' Marking the item not applicable stores only that flag, leaving every other key absent.
        If _notApplicableCheckBox.Checked = True Then
            doc.SetValue(DocumentUnitOldPersonCommonKeys.該当なし, Boolean.TrueString)
        Else
            '等級
            Dim tempINT32 As Int32 = 0

            ' With no rank box checked, the rank key is not written and tempINT32 stays 0, which
            ' sends the save into the reduced branch below.
            If Not _rankGroupCheckBox.CheckedItem Is Nothing Then
                tempINT32 = CInt(_rankGroupCheckBox.CheckedItem.Tag)
                doc.SetValue(DocumentUnitOldPersonCommonKeys.等級, tempINT32.ToString)
            End If

            ' Ranks above 1 store the full detail set. Rank 1 or no rank falls to the Else branch,
            ' which stores only the corridor and stair not-applicable and 基準法 flags and no
            ' elevator data.
            If tempINT32 > 1 Then
                '共用廊下
                If _passageNotApplicableCheckBox.Checked = True Then
                    '該当なし
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし, Boolean.TrueString)
                Else
                    '経路上の段差なし
                    If _nonDifferenceLevelCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_経路上の段差なし, Boolean.TrueString)
                    '床の段差
                    If _differenceLevelCheckBox1.Checked = True Then
                        ' Pairs are written by priority: if both boxes are somehow checked, only
                        ' box 1's Tag is saved.
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差, CInt(_differenceLevelCheckBox1.Tag).ToString)
                    ElseIf _differenceLevelCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差, CInt(_differenceLevelCheckBox2.Tag).ToString)
                    End If
                    '歩行補助手摺設置
                    If _walkAuxiliaryHandrailCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_歩行補助手摺設置, Boolean.TrueString)
                    '開放廊下転落防止手摺
                    If _passageAntiFallCheckBox1.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺, CInt(_passageAntiFallCheckBox1.Tag).ToString)
                    ElseIf _passageAntiFallCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺, CInt(_passageAntiFallCheckBox2.Tag).ToString)
                    End If
                    '幅員等(法)
                    If tempINT32 = 5 Then
                        ' At rank 5 each width box writes its own key; this mirrors the mapping in
                        ' SetData.
                        If _passageWidthCheckBox1.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等, Boolean.TrueString)
                        If _passageWidthCheckBox2.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法, Boolean.TrueString)
                    Else
                        ' At other ranks box 1 writes the 基準法 key. For example, at rank 3 with box
                        ' 1 checked, only 共用廊下_幅員等_基準法 is stored.
                        If _passageWidthCheckBox1.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法, Boolean.TrueString)
                    End If
                End If

                '共用階段
                If _nonSharingStairsCheckBox.Checked = True Then
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし, Boolean.TrueString)
                Else
                    '勾配等
                    If _slopeCheckBox1.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等, CInt(_slopeCheckBox1.Tag).ToString)
                    ElseIf _slopeCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等, CInt(_slopeCheckBox2.Tag).ToString)
                    End If
                    '蹴込み
                    If _riserCheckBox1.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み, CInt(_riserCheckBox1.Tag).ToString)
                    ElseIf _riserCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み, CInt(_riserCheckBox2.Tag).ToString)
                    End If
                    '形式等1
                    If _formCheckBox1.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等1, CInt(_formCheckBox1.Tag).ToString)
                    '形式等2
                    If _formCheckBox2.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等2, CInt(_formCheckBox2.Tag).ToString)
                    '形式等3
                    If _formCheckBox3.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等3, CInt(_formCheckBox3.Tag).ToString)
                    '昇降補助手摺
                    If _upDownAuxiliaryCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_昇降補助手摺, CInt(_upDownAuxiliaryCheckBox.Tag).ToString)
                    '外部開放廊下転落防止手摺
                    If _antiFallHandrailCheckBox1.Checked = True Then
                        ' Saved numbers are the boxes' Tags as integers. A Tag that cannot be
                        ' converted by CInt throws here and stops the save.
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺, CInt(_antiFallHandrailCheckBox1.Tag).ToString)
                    ElseIf _antiFallHandrailCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺, CInt(_antiFallHandrailCheckBox2.Tag).ToString)
                    End If
                    '基準法
                    If _definitiveMethodCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法, Boolean.TrueString)
                    '有効幅員900mm以上
                    If tempINT32 = 3 AndAlso _widthCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_有効幅員900mm以上, Boolean.TrueString)
                End If

                'エレベーター
                If _nonElevatorCheckBox.Checked = True Then
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_該当なし, Boolean.TrueString)
                Else
                    '利用
                    If _elevatorUseCheckBox1.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用, CInt(_elevatorUseCheckBox1.Tag).ToString)
                    ElseIf _elevatorUseCheckBox2.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用, CInt(_elevatorUseCheckBox2.Tag).ToString)
                    End If
                    '仕様1
                    If _elevatorSpecCheckBox1.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様1, CInt(_elevatorSpecCheckBox1.Tag).ToString)
                    '仕様2
                    If _elevatorSpecCheckBox2.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様2, CInt(_elevatorSpecCheckBox2.Tag).ToString)
                    'ホールの広さ
                    If _elevatorHallCheckBox.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_ホールの広さ, Boolean.TrueString)
                    '段差
                    If _elevatorDifferenceLevelCheckBox1.Checked = True Then doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の床段差等, CInt(_elevatorDifferenceLevelCheckBox1.Tag).ToString)
                    '高低差
                    If _elevatorDifferenceLevelCheckBox2.Checked = True Then
                        ' Only one height-difference value is kept; box 2 takes priority over box
                        ' 3.
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差, CInt(_elevatorDifferenceLevelCheckBox2.Tag).ToString)
                    ElseIf _elevatorDifferenceLevelCheckBox3.Checked = True Then
                        doc.SetValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差, CInt(_elevatorDifferenceLevelCheckBox3.Tag).ToString)
                    End If
                End If
            Else
                '共用廊下
                If _passageNotApplicableCheckBox.Checked = True Then
                    '該当なし
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし, Boolean.TrueString)
                ElseIf _passageWidthCheckBox1.Checked = True Then
                    '基準法
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法, Boolean.TrueString)
                End If

                '共用階段
                If _nonSharingStairsCheckBox.Checked = True Then
                    ' In the reduced branch for low ranks, not applicable takes priority; the 基準法
                    ' box is saved only when the stairs are applicable.
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし, Boolean.TrueString)
                ElseIf _definitiveMethodCheckBox.Checked = True Then
                    doc.SetValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法, Boolean.TrueString)
                End If
            End If

        End If

        ' The description is saved on every store that gets past the early exits, including when
        ' the item is marked not applicable.
        SaveDescription(_descriptionPanel, ActiveUnitDocument)
        doc = Nothing
    End Sub

    ''' <summary>
    ''' Runs after the group confirm dialog's OK button. It may set e.Cancel to stop the design from
    ''' being applied to the selected units.
    ''' </summary>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        ' Nothing is checked if the base handler or an earlier step already cancelled.
        If e.Cancel = False Then
            Dim rank As Int32 = 0
            If Not _rankGroupCheckBox.CheckedItem Is Nothing Then
                rank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            End If

            ' The warning only applies from rank 3 up and when the elevator is not marked not
            ' applicable. Both operands are plain Booleans, so the non-short-circuit And is
            ' harmless here.
            If rank >= 3 And _nonElevatorCheckBox.Checked = False Then
                ' Only the selected items that ToValidUnits returns as rooms are examined.
                Dim rooms As DiagramRoom() = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)
                For Each room As DiagramRoom In rooms
                    Dim flg As Boolean = False
                    ' A room counts as being on the entrance floor if any of its door-position
                    ' entries is True.
                    For Each item As KeyValuePair(Of DiagramRoom.MaisonetteUnitDoorPositions, Boolean) In room.IsGatewayFloorList
                        If item.Value = True Then
                            flg = True
                            Exit For
                        End If
                    Next
                    If flg = True Then
                        ' The prompt defaults to No, and it asks whether to register a design
                        ' whose elevator is not "not applicable" for units on the building
                        ' entrance floor. Yes leaves the dialog result unchanged.
                        If MessageBox.Show("エレベーターが「該当なし」でない設計内容に、" + vbCrLf + _
                            "建物出入口階の住戸を含めようとしています。" + vbCrLf + _
                            "このまま登録しますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Else
                            ' Answering No cancels the whole group confirmation, not just this
                            ' room.
                            e.Cancel = True
                        End If
                        ' The loop stops at the first entrance-floor room, so the user is asked at
                        ' most once. For example, with three selected rooms where the second and
                        ' third are entrance-floor units, the prompt appears once, for the second.
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

End Class
End Namespace
