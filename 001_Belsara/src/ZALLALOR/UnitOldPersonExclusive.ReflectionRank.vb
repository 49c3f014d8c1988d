' Rebuilds the rank-dependent part of the work page whenever a rank is chosen. It reads the rank
' key from the checked item of the rank group and decides which requirement blocks apply. It fills
' their check boxes with Text or Note and Key from the FixedDatas tables, then stacks the chosen
' blocks below the rank group and hides every other "_block" panel. Check boxes are cleared only
' when the rank differs from _lastRank, which is updated at the end of each pass, so repeated
' calls with the same rank keep the user's ticks. Nothing is done while PageResetting is set, and
' InitializeTabIndex runs after the layout.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects
Imports ZALLALOR.Util
Imports ZALLALOR.Util.Utility

Namespace ZALLALOR
Partial Public Class UnitOldPersonExclusive
    Inherits UnitWorkPageFormBase

#Region " フォーム制御"

    ''' <summary>
    ''' OPEランクの選択に合わせて各ブロックの表示内容を更新します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReflectionRank()

        ' While the page is being reset nothing is laid out and _lastRank is left as it was, so
        ' the first call after the reset still compares against the rank from before it.
        If PageResetting Then Return

        Dim displayHeight As Integer
        Dim blockControls As New List(Of Control)
        Dim rankType As Integer
        Dim childControls As List(Of Control)
        Dim message As String

        ' ランクの選択
        rankType = 0
        ' With no item checked the rank stays 0, which fails every threshold below, so no block is
        ' added and all "_block" panels end up hidden. The Tag of each rank item must hold a value
        ' CInt can convert.
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then rankType = CInt(_rankGroupCheckBox.CheckedItem.Tag)

        ' ランク-冷暖房の間取り
        If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then
            ' The >= tests here and below rely on the rank keys growing with the grade number, so
            ' 等級2 is the lowest rank that reaches this block.
            Dim rankRoomArrangementIndex As UnitOPERoomArrangementTypeKeys

            ' ランクによって適用する冷暖房の間取りの選択項目が変わる
            Select Case rankType
                Case UnitOPERankTypeKeys.等級5_共用Room2の場合, UnitOPERankTypeKeys.等級4_共用Room1の場合
                    ' 等級5 takes the home-elevator arrangement for the first box and 等級4 the toilet
                    ' one. In both cases the second box shows the Note of the home-elevator entry,
                    ' so for 等級5 the two boxes carry the same Key and differ only in text.
                    rankRoomArrangementIndex = If(rankType = UnitOPERankTypeKeys.等級5_共用Room2の場合, UnitOPERoomArrangementTypeKeys.ホームエレベーター設置特定寝室と同一階に便所を設置, UnitOPERoomArrangementTypeKeys.便所)
                    _roomArrangementCheckBox1.Text = FixedDatas.UnitOPERoomArrangementTypes(rankRoomArrangementIndex).Text
                    _roomArrangementCheckBox1.Tag = FixedDatas.UnitOPERoomArrangementTypes(rankRoomArrangementIndex).Key
                    _roomArrangementCheckBox2.Text = FixedDatas.UnitOPERoomArrangementTypes(UnitOPERoomArrangementTypeKeys.ホームエレベーター設置特定寝室と同一階に便所を設置).Note
                    _roomArrangementCheckBox2.Tag = FixedDatas.UnitOPERoomArrangementTypes(UnitOPERoomArrangementTypeKeys.ホームエレベーター設置特定寝室と同一階に便所を設置).Key
                    _roomArrangementCheckBox2.Visible = True
                    ' The group box ends just below its last visible check box: +6 here, +12 when
                    ' only the first box shows. The panel height set after the Select is derived
                    ' from this, so the group must be sized first.
                    _roomArrangementGroupBox.Size = New Size(_roomArrangementGroupBox.Width, _roomArrangementCheckBox2.Bottom + 6)
                Case UnitOPERankTypeKeys.等級3_共用Room1の場合, UnitOPERankTypeKeys.等級2_共用Room1の場合
                    rankRoomArrangementIndex = UnitOPERoomArrangementTypeKeys.便所
                    _roomArrangementCheckBox1.Text = FixedDatas.UnitOPERoomArrangementTypes(rankRoomArrangementIndex).Text
                    _roomArrangementCheckBox1.Tag = FixedDatas.UnitOPERoomArrangementTypes(rankRoomArrangementIndex).Key
                    _roomArrangementCheckBox2.Visible = False
                    _roomArrangementGroupBox.Size = New Size(_roomArrangementGroupBox.Width, _roomArrangementCheckBox1.Bottom + 12)
            End Select

            ' Ticks are cleared only on a rank change, because the labels and Keys just assigned
            ' may now stand for a different requirement; a call with the same rank leaves them as
            ' the user set them.
            If rankType <> _lastRank Then
                _roomArrangementCheckBox1.Checked = False
                _roomArrangementCheckBox2.Checked = False
            End If
            ' Panel height is the group box bottom plus one pixel; for example, a group with Top
            ' 20 and Height 60 gives a panel 81 high.
            _blockRoomArrangementPanel.Size = New Size(_blockRoomArrangementPanel.Width, _roomArrangementGroupBox.Top + _roomArrangementGroupBox.Height + 1)

            ' The order of blockControls is the top-to-bottom display order used by the final
            ' layout loop, so blocks must be added in the order they should appear.
            blockControls.Add(_blockRoomArrangementPanel)
        End If

        ' 生活空間と連続した形での居間等への勾配のないスロープでの連絡
        If rankType <> _lastRank Then
            ' The reset happens before the rank test, so a rank change that hides this block still
            ' leaves its boxes unticked; every block below follows the same pattern.
            _lifeSpaceCheckBox1.Checked = False
            _lifeSpaceCheckBox2.Checked = False
        End If
        If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then

            ' 項目名の更新
            ' (項目は「日常生活空間内の床が段差のない構造」で固定)
            _lifeSpaceCheckBox1.Text = FixedDatas.UnitOPELevelLifespaceTypes(UnitOPELevelLifespaceTypeKeys.日常生活空間内の床が段差のない構造).Note
            ' The first box always shows the Note of the step-free floor entry, whatever the rank.
            _lifeSpaceCheckBox1.Tag = FixedDatas.UnitOPELevelLifespaceTypes(UnitOPELevelLifespaceTypeKeys.日常生活空間内の床が段差のない構造).Key

            ' ランクによって適用する連絡部分の選択項目が変わる
            Dim rankLifespaceIndex As UnitOPELevelLifespaceTypeKeys
            ' Only 等級5 gets the home-elevator option for the second box; 等級2, 等級3 and 等級4 all fall
            ' through to the 緩和勾配 entry.
            Select Case rankType
                Case UnitOPERankTypeKeys.等級5_共用Room2の場合
                    rankLifespaceIndex = UnitOPELevelLifespaceTypeKeys.ホームエレベーター設置と段差のない構造

                Case Else
                    rankLifespaceIndex = UnitOPELevelLifespaceTypeKeys.緩和勾配

            End Select
            _lifeSpaceCheckBox2.Text = FixedDatas.UnitOPELevelLifespaceTypes(rankLifespaceIndex).Note
            _lifeSpaceCheckBox2.Tag = FixedDatas.UnitOPELevelLifespaceTypes(rankLifespaceIndex).Key
            blockControls.Add(_blockDifferenceLevelPanel)
        End If

        ' 階段（設計配置・寸法）
        ' 寸法に関する要件は設置されている階段が增築に関わらず居室を含むすべてが対象
        If rankType <> _lastRank Then
            ' Every stair check box listed here is cleared on a rank change, including the
            ' not-applicable box, because the groups shown below depend on the rank.
            _notApplicableStairsCheckBox.Checked = False
            _slopeCheckBox1.Checked = False
            _slopeCheckBox2.Checked = False
            _slopeCheckBox3.Checked = False
            _riserCheckBox1.Checked = False
            _riserCheckBox2.Checked = False
            _formCheckBox1.Checked = False
            _formCheckBox2.Checked = False
            _formCheckBox3.Checked = False
            _antiSlipCheckBox1.Checked = False
            _antiSlipCheckBox2.Checked = False
            _nosingCheckBox1.Checked = False
            _nosingCheckBox2.Checked = False
        End If
        ' Any positive rank shows the stairs panel. Below 等級2, childControls stays empty and the
        ' message label is hidden, so only the not-applicable and width check boxes remain.
        If rankType > 0 Then
            childControls = New List(Of Control)

            If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then
                ' The message names the last stair item covered by the home-elevator relief: 段鼻
                ' for 等級5, 形式等 for 等級4, and 蹴込み for 等級3 and 等級2. For 等級4 the finished text reads
                ' "…勾配～形式等すべての項目において…".
                message = "※ホームエレベーターによる緩和を用いる場合は、勾配～"
                Select Case rankType
                    Case UnitOPERankTypeKeys.等級5_共用Room2の場合
                        message = message & "段鼻"
                    Case UnitOPERankTypeKeys.等級4_共用Room1の場合
                        message = message & "形式等"
                    Case UnitOPERankTypeKeys.等級3_共用Room1の場合, UnitOPERankTypeKeys.等級2_共用Room1の場合
                        message = message & "蹴込み"
                End Select
                message = message & "すべての項目において、「ホームエレベーター＋追加要件」を満たす必要があります。"
                _stairsMessageLabel.Text = message

                ' 勾配の項目
                Select Case rankType
                    ' 等級4 and 等級5 share one slope pair and 等級3 and 等級2 share another; each pair is
                    ' a base requirement followed by its home-elevator alternative.
                    Case UnitOPERankTypeKeys.等級4_共用Room1の場合, UnitOPERankTypeKeys.等級5_共用Room2の場合
                        ' 勾配（全起案共通：1/7又は緩和勾配）
                        _slopeCheckBox1.Text = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.勾配_等級5_等級4).Text
                        _slopeCheckBox1.Tag = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.勾配_等級5_等級4).Key
                        _slopeCheckBox2.Text = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級5_等級4).Text
                        _slopeCheckBox2.Tag = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級5_等級4).Key

                    Case UnitOPERankTypeKeys.等級3_共用Room1の場合, UnitOPERankTypeKeys.等級2_共用Room1の場合
                        ' 勾配（全起案共通：1/8又は緩和勾配）
                        _slopeCheckBox1.Text = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.勾配_等級3_等級2).Text
                        _slopeCheckBox1.Tag = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.勾配_等級3_等級2).Key
                        _slopeCheckBox2.Text = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級3_等級2).Text
                        _slopeCheckBox2.Tag = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級3_等級2).Key
                End Select

                ' 日常生活空間外の階段
                If rankType = UnitOPERankTypeKeys.等級4_共用Room1の場合 Then
                    ' The third slope box and its splitter appear only for 等級4. The group height
                    ' follows whichever box is the last one shown, plus 10 pixels.
                    _slopeCheckBox3.Visible = True
                    _slopeCheckBox3.Text = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.日常生活空間外の階段).Text
                    _slopeCheckBox3.Tag = FixedDatas.UnitOPEStairsSlopeTypes(UnitOPEStairsSlopeTypeKeys.日常生活空間外の階段).Key
                    _slopeGroupBox.Size = New Size(_slopeGroupBox.Width, _slopeCheckBox3.Bottom + 10)
                    _splitterPanel1.Visible = True
                Else
                    _slopeCheckBox3.Visible = False
                    _slopeGroupBox.Size = New Size(_slopeGroupBox.Width, _slopeCheckBox2.Bottom + 10)
                    _splitterPanel1.Visible = False
                End If
                ' Adding to childControls fixes this group's place in the stacking loop below;
                ' slope, riser, form, anti-slip and nosing are added in that order.
                childControls.Add(_slopeGroupBox)

                ' 蹴込み
                Select Case rankType
                    ' Same split as the slope group: one riser pair for 等級5 and 等級4, another for
                    ' 等級3 and 等級2.
                    Case UnitOPERankTypeKeys.等級5_共用Room2の場合, UnitOPERankTypeKeys.等級4_共用Room1の場合
                        ' 蹴上げ(全起案共通：1/7又は緩和お勾配)
                        _riserCheckBox1.Text = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.蹴込み_等級5_等級4).Text
                        _riserCheckBox1.Tag = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.蹴込み_等級5_等級4).Key
                        _riserCheckBox2.Text = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級5_等級4).Text
                        _riserCheckBox2.Tag = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級5_等級4).Key

                    Case UnitOPERankTypeKeys.等級3_共用Room1の場合, UnitOPERankTypeKeys.等級2_共用Room1の場合
                        ' 蹴上げ(全起案共通：1/8又は緩和お勾配)
                        _riserCheckBox1.Text = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.蹴込み_等級3_等級2).Text
                        _riserCheckBox1.Tag = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.蹴込み_等級3_等級2).Key
                        _riserCheckBox2.Text = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級3_等級2).Text
                        _riserCheckBox2.Tag = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級3_等級2).Key
                End Select

                ' 日常生活空間外の階段
                If rankType = UnitOPERankTypeKeys.等級4_共用Room1の場合 Then
                    ' Mirrors the slope group: only 等級4 shows the third box and splitter, and the
                    ' height ends 10 pixels below the last visible box.
                    _riserCheckBox3.Visible = True
                    _riserCheckBox3.Text = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.日常生活空間外の階段_等級4).Text
                    _riserCheckBox3.Tag = FixedDatas.UnitOPEStairsRiserTypes(UnitOPEStairsRiserTypeKeys.日常生活空間外の階段_等級4).Key
                    _riserGroupBox.Size = New Size(_slopeGroupBox.Width, _riserCheckBox3.Bottom + 10)
                    _splitterPanel3.Visible = True
                Else
                    _riserCheckBox3.Visible = False
                    _riserGroupBox.Size = New Size(_slopeGroupBox.Width, _riserCheckBox2.Bottom + 10)
                    _splitterPanel3.Visible = False
                End If
                childControls.Add(_riserGroupBox)

                ' 段鼻・すべり止めの表地、形状・仕上げ及び色彩又は材料（廊下）
                ' 段鼻・すべり止めの表地、形状・仕上げ及び色彩又は材料（廊下）
                If rankType >= UnitOPERankTypeKeys.等級4_共用Room1の場合 Then
                    ' This group is added only for 等級4 and 等級5. 等級4 shows the third form box and
                    ' splitter while 等級5 hides them, so 等級5 takes its height from the second box
                    ' and 等級4 from the third.
                    _formCheckBox3.Visible = rankType = UnitOPERankTypeKeys.等級4_共用Room1の場合
                    _splitterPanel2.Visible = rankType = UnitOPERankTypeKeys.等級4_共用Room1の場合
                    If rankType = UnitOPERankTypeKeys.等級5_共用Room2の場合 Then
                        _formGroupBox.Height = _formCheckBox2.Bottom + 10
                    Else
                        _formGroupBox.Height = _formCheckBox3.Bottom + 10
                    End If
                    childControls.Add(_formGroupBox)
                End If

                ' 踏み面の表地又はすべり止め最小幅
                If rankType = UnitOPERankTypeKeys.等級5_共用Room2の場合 Then
                    ' The anti-slip group is added only for 等級5 and gets no labels here, so its
                    ' check boxes keep the text they already have.
                    childControls.Add(_antiSlipGroupBox)
                End If

                ' 段鼻の出
                If rankType = UnitOPERankTypeKeys.等級5_共用Room2の場合 Then
                    _nosingCheckBox1.Text = FixedDatas.UnitOPEStairsNosingTypes(UnitOPEStairsNosingTypeKeys.段鼻の出なし).Text
                    ' The nosing boxes take the literal Tags 1 and 2 rather than a Key from the
                    ' nosing table.
                    _nosingCheckBox1.Tag = 1
                    _nosingCheckBox2.Text = FixedDatas.UnitOPEStairsNosingTypes(UnitOPEStairsNosingTypeKeys.ホームエレベーター設置).Text
                    _nosingCheckBox2.Tag = 2
                    childControls.Add(_nosingGroupBox)
                End If
            End If

            ' Stacking starts under the not-applicable check box, which keeps its place for every
            ' rank.
            displayHeight = _notApplicableStairsCheckBox.Bottom

            ' 対象のコントロールを上から順に配置する
            For Each childControl In childControls
                ' 子のコントロール配置
                childControl.Visible = True
                ' Each group goes at x 26, its own top margin below the previous bottom. For
                ' example, with a start of 30, a slope group with Margin.Top 3 and Height 80 lands
                ' at y 33, and the next group measures from 113.
                childControl.Location = New Point(26, displayHeight + childControl.Margin.Top)
                displayHeight = childControl.Bottom

            Next childControl

            ' The message goes after the last group only for ranks that built it. For lower ranks
            ' it is hidden and the width check box follows the groups directly.
            If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then
                _stairsMessageLabel.Visible = True
                _stairsMessageLabel.Location = New Point(_stairsMessageLabel.Left, displayHeight + _stairsMessageLabel.Margin.Top)
                displayHeight = _stairsMessageLabel.Bottom
            Else
                _stairsMessageLabel.Visible = False
            End If

            ' The width check box is always the last item in the panel, and its label sits one
            ' pixel below the box's top so the two texts line up.
            _stairsWidthCheckBox.Location = New Point(_stairsWidthCheckBox.Left, displayHeight + _stairsWidthCheckBox.Margin.Top)
            _stairsWidthLabel.Location = New Point(_stairsWidthLabel.Left, _stairsWidthCheckBox.Top + 1)
            ' The panel closes 6 pixels under the width check box, so its height grows and shrinks
            ' with the number of groups shown.
            _blockStairsPanel.Size = New Size(_blockStairsPanel.Width, _stairsWidthCheckBox.Bottom + 6)

            ' The loop above only turns groups on, so a group shown for an earlier rank would stay
            ' visible unless it is hidden here.
            If Not childControls.Contains(_slopeGroupBox) Then _slopeGroupBox.Visible = False
            If Not childControls.Contains(_riserGroupBox) Then _riserGroupBox.Visible = False
            If Not childControls.Contains(_formGroupBox) Then _formGroupBox.Visible = False
            If Not childControls.Contains(_antiSlipGroupBox) Then _antiSlipGroupBox.Visible = False
            If Not childControls.Contains(_nosingGroupBox) Then _nosingGroupBox.Visible = False

            blockControls.Add(_blockStairsPanel)
        End If

        ' 手すり
        If rankType <> _lastRank Then
            ' Cleared on every rank change, as in the other blocks.
            _handrailSetupCheckBox.Checked = False
            _antiFallHandrailCheckBox.Checked = False
            _balconyHandrailCheckBox.Checked = False
        End If
        ' A positive rank below 等級2 still shows this panel, but only with the balcony check box.
        If rankType > 0 Then
            '居宅に共通する手すりの要件
            If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then
                Dim handrailSetupIndex As UnitOPEHandrailSetupTypeKeys

                _handrailSetupLabel.Visible = True
                _handrailSetupCheckBox.Visible = True
                ' Grades 4 and 5 share one handrail requirement entry and grades 2 and 3 share
                ' another.
                handrailSetupIndex = If(rankType >= UnitOPERankTypeKeys.等級4_共用Room1の場合, UnitOPEHandrailSetupTypeKeys.等級4_等級5, UnitOPEHandrailSetupTypeKeys.等級2_等級3)
                _handrailSetupCheckBox.Text = FixedDatas.UnitOPEHandrailSetupTypes(handrailSetupIndex).Text
                _handrailSetupCheckBox.Tag = FixedDatas.UnitOPEHandrailSetupTypes(handrailSetupIndex).Key
            Else
                _handrailSetupLabel.Visible = False
                _handrailSetupCheckBox.Visible = False
            End If

            ' 居室の転落防止のための手すり
            _antiFallHandrailLabel.Visible = rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合
            ' The anti-fall label and box are shown or hidden together, using the same 等級2
            ' threshold as the setup row.
            _antiFallHandrailCheckBox.Visible = rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合

            ' バルコニー・等
            If rankType >= UnitOPERankTypeKeys.等級2_共用Room1の場合 Then
                ' When the anti-fall box is visible, the balcony box goes below it. Otherwise it
                ' moves up into the setup box's slot by taking that box's Top, since both upper
                ' rows are hidden.
                _balconyHandrailCheckBox.Location = New Point(_balconyHandrailCheckBox.Left, _antiFallHandrailCheckBox.Bottom + _balconyHandrailCheckBox.Margin.Top)
            Else
                _balconyHandrailCheckBox.Location = New Point(_balconyHandrailCheckBox.Left, _handrailSetupCheckBox.Top)
            End If
            _balconyHandrailLabel.Text = "バルコニー等："
            ' The label is realigned one pixel below its check box after each move, and the panel
            ' then closes 6 pixels under the balcony box.
            _balconyHandrailLabel.Location = New Point(_balconyHandrailLabel.Left, _balconyHandrailCheckBox.Top + 1)
            _blockHandrailPanel.Size = New Size(_blockHandrailPanel.Width, _balconyHandrailCheckBox.Bottom + 6)

            blockControls.Add(_blockHandrailPanel)

        End If

        ' 通路及び出入口の有効幅員（玄関前の通路の幅員、玄関・浴室の出入口の幅員）
        ' 通路及び出入口の有効幅員（その他の通路の幅員、その他の出入口の幅員）
        If rankType <> _lastRank Then
            ' Cleared on any rank change, including a change to a rank below 等級3 that hides this
            ' block.
            _passageWidthCheckBox.Checked = False
            _doorwayWidthCheckBox1.Checked = False
            _doorwayWidthCheckBox2.Checked = False
            _doorwayWidthCheckBox3.Checked = False
        End If
        ' This block starts at 等級3 rather than 等級2. 等級5 has its own passage entry while 等級4 and
        ' 等級3 share one.
        If rankType >= UnitOPERankTypeKeys.等級3_共用Room1の場合 Then
            Select Case rankType
                Case UnitOPERankTypeKeys.等級5_共用Room2の場合
                    _passageWidthCheckBox.Text = FixedDatas.UnitOPEPassageWidthTypes(UnitOPEPassageWidthTypeKeys.通路の幅員_等級5).Text
                    _passageWidthCheckBox.Tag = FixedDatas.UnitOPEPassageWidthTypes(UnitOPEPassageWidthTypeKeys.通路の幅員_等級5).Key
                Case Else
                    _passageWidthCheckBox.Text = FixedDatas.UnitOPEPassageWidthTypes(UnitOPEPassageWidthTypeKeys.通路の幅員_等級4_等級3).Text
                    _passageWidthCheckBox.Tag = FixedDatas.UnitOPEPassageWidthTypes(UnitOPEPassageWidthTypeKeys.通路の幅員_等級4_等級3).Key
            End Select

            ' 等級5, 等級4 and 等級3 each have their own doorway triple. For example, 等級4 gets the 750mm
            ' entrance, 650mm bathroom and 750mm other-doorway entries; 等級3 differs only in the
            ' 600mm bathroom and the other-doorway wording.
            Select Case rankType
                Case UnitOPERankTypeKeys.等級5_共用Room2の場合
                    _doorwayWidthCheckBox1.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員800mm以上).Text
                    _doorwayWidthCheckBox1.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員800mm以上).Key
                    _doorwayWidthCheckBox2.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員800mm以上).Text
                    _doorwayWidthCheckBox2.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員800mm以上).Key
                    _doorwayWidthCheckBox3.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口800mm以上_工事を伴わない撤去を含む).Text
                    _doorwayWidthCheckBox3.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口800mm以上_工事を伴わない撤去を含む).Key

                Case UnitOPERankTypeKeys.等級4_共用Room1の場合
                    _doorwayWidthCheckBox1.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上).Text
                    _doorwayWidthCheckBox1.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上).Key
                    _doorwayWidthCheckBox2.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員650mm以上).Text
                    _doorwayWidthCheckBox2.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員650mm以上).Key
                    _doorwayWidthCheckBox3.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_工事を伴わない撤去を含む).Text
                    _doorwayWidthCheckBox3.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_工事を伴わない撤去を含む).Key

                Case UnitOPERankTypeKeys.等級3_共用Room1の場合
                    _doorwayWidthCheckBox1.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上).Text
                    _doorwayWidthCheckBox1.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上).Key
                    _doorwayWidthCheckBox2.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員600mm以上).Text
                    _doorwayWidthCheckBox2.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員600mm以上).Key
                    _doorwayWidthCheckBox3.Text = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_軽微な改造を含む).Text
                    _doorwayWidthCheckBox3.Tag = FixedDatas.UnitOPEDoorwayWidthTypes(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_軽微な改造を含む).Key
            End Select

            ' The panel keeps its designed height, since none of its boxes are hidden by rank.
            blockControls.Add(_blockPassageWidthPanel)
        End If

        ' 浴室の寸法、便所の寸法、寝室その他の特別な寸法
        If rankType <> _lastRank Then
            ' Cleared on a rank change, as in the blocks above.
            _bathroomDimensionCheckBox.Checked = False
            _toiletDimensionCheckBox1.Checked = False
            _toiletDimensionCheckBox2.Checked = False
            _specialBedroomAreaCheckBox.Checked = False
        End If
        ' Like the width block, this one starts at 等級3.
        If rankType >= UnitOPERankTypeKeys.等級3_共用Room1の場合 Then
            Dim bathroomDimensionIndex As UnitOPEBathroomDimensionTypeKeys
            Dim toiletDimensionIndex1 As UnitOPEToiletDimensionTypeKeys
            Dim specialBedroomAreaIndex As UnitOPESpecialBedroomAreaTypeKeys

            ' 浴室の寸法
            bathroomDimensionIndex = If(rankType >= UnitOPERankTypeKeys.等級4_共用Room1の場合, UnitOPEBathroomDimensionTypeKeys.引き戸の場合, UnitOPEBathroomDimensionTypeKeys.引き戸以外の場合)
            ' 等級4 and 等級5 use the sliding-door bathroom entry, while 等級3 uses the non-sliding one.
            _bathroomDimensionCheckBox.Text = FixedDatas.UnitOPEBathroomDimensionTypes(bathroomDimensionIndex).Text
            _bathroomDimensionCheckBox.Tag = FixedDatas.UnitOPEBathroomDimensionTypes(bathroomDimensionIndex).Key

            ' 便所内寸
            toiletDimensionIndex1 = UnitOPEToiletDimensionTypeKeys.None
            ' None stays only if the rank matches none of the three cases below.
            Select Case rankType
                Case UnitOPERankTypeKeys.等級5_共用Room2の場合
                    toiletDimensionIndex1 = UnitOPEToiletDimensionTypeKeys.短辺内法1300mm以上_工事を伴わない撤去を含む
                Case UnitOPERankTypeKeys.等級4_共用Room1の場合
                    toiletDimensionIndex1 = UnitOPEToiletDimensionTypeKeys.短辺内法1100mm以上長辺内法1300mm以上
                Case UnitOPERankTypeKeys.等級3_共用Room1の場合
                    toiletDimensionIndex1 = UnitOPEToiletDimensionTypeKeys.長辺内法1300mm以上_軽微な改造を含む
            End Select
            ' The first toilet box shows the entry's Note rather than its Text, while the second
            ' box always shows the Text of the seated-toilet entry.
            _toiletDimensionCheckBox1.Text = FixedDatas.UnitOPEToiletDimensionTypes(toiletDimensionIndex1).Note
            _toiletDimensionCheckBox1.Tag = FixedDatas.UnitOPEToiletDimensionTypes(toiletDimensionIndex1).Key

            _toiletDimensionCheckBox2.Text = FixedDatas.UnitOPEToiletDimensionTypes(UnitOPEToiletDimensionTypeKeys.腰掛け式便器を設置).Text
            _toiletDimensionCheckBox2.Tag = FixedDatas.UnitOPEToiletDimensionTypes(UnitOPEToiletDimensionTypeKeys.腰掛け式便器を設置).Key

            ' 寝室その他の特別の空間面積
            specialBedroomAreaIndex = If((rankType = UnitOPERankTypeKeys.等級5_共用Room2の場合 Or rankType = UnitOPERankTypeKeys.等級4_共用Room1の場合), UnitOPESpecialBedroomAreaTypeKeys.収納面積を除いて13平米以上, UnitOPESpecialBedroomAreaTypeKeys.n平米以上_n1名分の面積)
            ' Or evaluates both comparisons here; 等級5 and 等級4 pick the 13 m² entry, and 等級3 picks
            ' the other one.
            _specialBedroomAreaCheckBox.Text = FixedDatas.UnitOPESpecialBedroomAreaTypes(specialBedroomAreaIndex).Text
            _specialBedroomAreaCheckBox.Tag = FixedDatas.UnitOPESpecialBedroomAreaTypes(specialBedroomAreaIndex).Key

            blockControls.Add(_blockRoomDimensionPanel)
        End If

        ' 対象のブロックを上から順に配置する
        Me.SuspendLayout()
        ' Layout is suspended so the moves are applied together. Blocks are then stacked flush at
        ' x 0, from the bottom of the rank group, each stretched to the work area's width with no
        ' gap between them.
        displayHeight = _rankGroupCheckBox.Bottom
        For Each blockControl In blockControls
            blockControl.Visible = True
            blockControl.Location = New Point(0, displayHeight)
            blockControl.Width = _workAreaPanel.Width
            displayHeight = blockControl.Bottom
        Next

        ' 対象外のブロックは非表示にする
        For Each workPageBlock As Control In _workAreaPanel.Controls
            ' Only Panels whose Name contains "_block" are hidden here, so a new block panel must
            ' follow this naming to disappear when its rank does not apply.
            If TypeOf workPageBlock Is Panel _
                AndAlso workPageBlock.Name.IndexOf("_block") >= 0 _
                AndAlso Not blockControls.Contains(workPageBlock) Then
                workPageBlock.Visible = False
            End If
        Next

        ' After ResumeLayout, the current rank becomes _lastRank, so the next call clears check
        ' boxes only if the rank has changed again. InitializeTabIndex then runs with the final
        ' positions and visibility already in place.
        Me.ResumeLayout(True)

        ' 最終の選択状態
        _lastRank = rankType

        ' タブインデックスの設定
        InitializeTabIndex(Me)

    End Sub

#End Region

End Class
End Namespace
