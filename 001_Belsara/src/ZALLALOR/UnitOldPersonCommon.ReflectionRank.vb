' Shows, hides, relabels and repositions the corridor, stairs and elevator input blocks of the
' work page to match the rank checked in the rank group, then stacks the visible blocks under that
' group. ReflectionRank reads the not-applicable box, the checked rank item's Tag and whether the
' building's 建て方 is 長屋, then works through each block in turn. For each block it unchecks options
' when the rank differs from _lastRank and loads option texts and Tags from FixedDatas for the new
' rank. The panels to show are collected in a list whose order sets their vertical order, and
' every other "_block" panel is hidden. _lastRank is written only at the very end, so every rank
' comparison in the method sees the rank from the previous call.
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports Belsara
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.ElTabelle

Namespace ZALLALOR
Partial Public Class UnitOldPersonCommon
    Inherits ZALLALOR.UnitWorkPageFormBase


#Region "区分反映"

    ''' <summary>
    ''' ランクに応じて区分の表示非表示を設定する
    ''' </summary>
    Private Sub ReflectionRank()

        ' 印刷等の設定の場合はのぞく
        If PageResetting Then Exit Sub

        ' True when the building's 建て方 is 長屋; in that case the stairs groups stay hidden and their
        ' options are cleared on every call.
        Dim isRows As Boolean
        Dim notApplicable As Boolean
        Dim levelRank As Integer

        ' Block panels to display, in top-to-bottom order: corridor, stairs, elevator, then the
        ' second elevator panel. The stacking loop near the end places them in exactly this order.
        Dim showControls As New List(Of Control)

        notApplicable = Me._notApplicableCheckBox.Checked
        ' When the whole section is not applicable, the rank choice is hidden and levelRank stays
        ' 0.
        Me._rankGroupCheckBox.Visible = (notApplicable = False)

        ' levelRank stays 0 when the section is not applicable or no rank item is checked. At 0,
        ' every "levelRank > 0" test fails, so the corridor and stairs panels are left out.
        levelRank = 0

        If notApplicable = False And Not Me._rankGroupCheckBox.CheckedItem Is Nothing Then
            ' The rank is the integer held in the checked item's Tag; a Tag that is not numeric
            ' makes CInt throw.
            levelRank = CInt(Me._rankGroupCheckBox.CheckedItem.Tag)
        End If

        '建て方が長屋だったら
        isRows = (_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建て方) = ResidentialTypeKeys.長屋.ToString)

#Region "廊下"

        ' With no corridor, every corridor option is unchecked and the panel is cut to end one
        ' pixel below the not-applicable box, hiding all the groups beneath it.
        If Me._passageNotApplicableCheckBox.Checked Then
            Me._nonDifferenceLevelCheckBox.Checked = False
            Me._differenceLevelCheckBox1.Checked = False
            Me._differenceLevelCheckBox2.Checked = False
            Me._walkAuxiliaryHandrailCheckBox.Checked = False
            Me._passageAntiFallCheckBox1.Checked = False
            Me._passageAntiFallCheckBox2.Checked = False
            Me._passageWidthCheckBox1.Checked = False
            Me._passageWidthCheckBox2.Checked = False
            Me._blockCommonPassagePanel.Size = New System.Drawing.Size(Me._blockCommonPassagePanel.Width, Me._passageNotApplicableCheckBox.Bottom + 1)
        Else
            '-----ランクが前回と違う廊下関連項目を解除-----
            If levelRank <> _lastRank Then
                ' The same checkboxes get a different Text and Tag for each rank, so a check made
                ' under the old rank would stand for a different option. It is therefore cleared
                ' whenever the rank differs from _lastRank.
                Me._differenceLevelCheckBox1.Checked = False
                Me._differenceLevelCheckBox2.Checked = False
            End If


            '--段差解消部の設定
            If levelRank >= 2 Then
                ' Only the second checkbox changes here: rank 5 gets the 勾配段手摺 variant of the 高低差
                ' option, while ranks 2 to 4 get the 勾配段 variant.
                Select Case levelRank
                    Case 5
                        Me._differenceLevelCheckBox2.Text = FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手摺の基準に適合).Text
                        Me._differenceLevelCheckBox2.Tag = CInt(FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手摺の基準に適合).Key)
                    Case Else
                        Me._differenceLevelCheckBox2.Text = FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Text
                        Me._differenceLevelCheckBox2.Tag = CInt(FixedDatas.UnitOPCDifferenceLevelTypes(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Key)
                End Select

                Me._differenceLevelGroupBox.Visible = True
            Else
                ' Ranks 0 and 1 have no difference-level options.
                Me._differenceLevelGroupBox.Visible = False
            End If

            '-----ランクが前回と違う廊下関連項目を解除-----
            If levelRank <> _lastRank Then
                Me._walkAuxiliaryHandrailCheckBox.Checked = False
            End If

            '--歩行補助手摺の表示
            Me._walkAuxiliaryHandrailCheckBox.Visible = levelRank >= 2
            Me._walkAuxiliaryHandrailLabel.Visible = levelRank >= 2

            '-----ランクが前回と違う廊下関連項目を解除-----
            If levelRank <> _lastRank Then
                Me._passageAntiFallCheckBox1.Checked = False
                Me._passageAntiFallCheckBox2.Checked = False
            End If

            If levelRank >= 2 Then
                Me._passageAntiFallGroupBox.Visible = True
            Else
                Me._passageAntiFallGroupBox.Visible = False
            End If

            '-----ランクが前回と違う廊下関連項目を解除-----
            If levelRank <> _lastRank Then
                Me._passageWidthCheckBox1.Checked = False
                Me._passageWidthCheckBox2.Checked = False
            End If

            ' Rank 5 offers two width options (1400mm and 建築基準法) with the multi-select label.
            ' Every other rank shows only the 建築基準法 option in the first checkbox, hides the
            ' second, and titles the group 基準法.
            Select Case levelRank
                Case Is = 5
                    Me._passageWidthGroupBox.Text = "幅員等"
                    Me._passageWidthCheckBox1.Text = FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.有効幅員1400mm以上).Text
                    Me._passageWidthCheckBox1.Tag = CInt(FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.有効幅員1400mm以上).Key)
                    Me._passageWidthCheckBox2.Text = FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.建築基準法).Text
                    Me._passageWidthCheckBox2.Tag = CInt(FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.建築基準法).Key)
                    Me._passageWidthCheckBox2.Visible = True
                    Me._multiSelectableLabel1.Visible = True
                Case Else
                    Me._passageWidthGroupBox.Text = "基準法"
                    Me._passageWidthCheckBox1.Text = FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.建築基準法).Text
                    Me._passageWidthCheckBox1.Tag = CInt(FixedDatas.UnitOPCPassageWidthTypes(UnitOPCPassageWidthTypeKeys.建築基準法).Key)
                    Me._passageWidthCheckBox2.Visible = False
                    Me._multiSelectableLabel1.Visible = False
            End Select

            'ランクによって、上に来る項目が違う
            If levelRank = 1 Or levelRank = 0 Then
                '幅員等は設備情報のグループボックスの位置
                Me._passageWidthGroupBox.Location = Me._differenceLevelGroupBox.Location
            Else
                ' For ranks 2 to 5 the width group sits below the anti-fall group, separated by
                ' its own top margin. For ranks 0 and 1 it takes the hidden difference-level
                ' group's position, so no empty gap is left.
                Me._passageWidthGroupBox.Location = New System.Drawing.Point(Me._passageAntiFallGroupBox.Left, Me._passageAntiFallGroupBox.Bottom + Me._passageWidthGroupBox.Margin.Top)
            End If

            ' The panel height follows the width group's bottom, so the group must be positioned
            ' first. The stacking loop at the end relies on this height.
            Me._blockCommonPassagePanel.Size = New System.Drawing.Size(Me._blockCommonPassagePanel.Width, Me._passageWidthGroupBox.Bottom + 1)
        End If

        ' levelRank > 0 already implies the section is applicable, since levelRank is forced to 0
        ' otherwise. The corridor panel is shown for ranks 1 to 5.
        If notApplicable = False And levelRank > 0 Then showControls.Add(Me._blockCommonPassagePanel)

#End Region

#Region "階段"
        ' Unshared stairs mean no stairs options apply, so all of them are cleared and the panel
        ' is cut to five pixels below this box.
        If Me._nonSharingStairsCheckBox.Checked Then
            Me._slopeCheckBox1.Checked = False
            Me._slopeCheckBox2.Checked = False
            Me._riserCheckBox1.Checked = False
            Me._riserCheckBox2.Checked = False
            Me._formCheckBox1.Checked = False
            Me._formCheckBox2.Checked = False
            Me._formCheckBox3.Checked = False
            Me._upDownAuxiliaryCheckBox.Checked = False
            Me._antiFallHandrailCheckBox1.Checked = False
            Me._antiFallHandrailCheckBox2.Checked = False
            Me._definitiveMethodCheckBox.Checked = False
            Me._widthCheckBox.Checked = False

            Me._blockCommonStairsPanel.Size = New System.Drawing.Size(Me._blockCommonStairsPanel.Width, Me._nonSharingStairsCheckBox.Bottom + 5)
        Else
            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                ' For 長屋 these options are cleared on every call, not only on a rank change,
                ' because their groups stay hidden for that building type.
                Me._slopeCheckBox1.Checked = False
                Me._slopeCheckBox2.Checked = False
            End If

            ' Slope options by rank: rank 5 shows only the 等級5 option. Ranks 2 and 3 show the
            ' 等級4_等級2 option plus the エレベーター利用可能 option. Rank 4 shows only the 等級4_等級2 option.
            If isRows = False And levelRank >= 2 Then
                Select Case levelRank
                    Case Is = 5
                        Me._slopeCheckBox1.Text = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級5).Text
                        Me._slopeCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級5).Key)
                        Me._slopeCheckBox2.Visible = False
                    Case Else
                        Me._slopeCheckBox1.Text = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Text
                        Me._slopeCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Key)
                        If levelRank <= 3 Then
                            Me._slopeCheckBox2.Text = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Text
                            Me._slopeCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Key)
                            Me._slopeCheckBox2.Visible = True
                        Else
                            Me._slopeCheckBox2.Visible = False
                        End If
                End Select
                Me._slopeGroupBox.Visible = True
            Else
                Me._slopeGroupBox.Visible = False
            End If

            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._riserCheckBox1.Checked = False
                Me._riserCheckBox2.Checked = False
            End If

            '蹴込
            If isRows = False And levelRank >= 2 Then
                ' Riser options by rank: rank 5 gets 20mm with riser board, rank 4 gets 30mm with
                ' riser board, and ranks 2 and 3 get plain 30mm plus the エレベーター利用可能 option in the
                ' second box.
                Select Case levelRank
                    Case Is = 5
                        Me._riserCheckBox1.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込20mm以下蹴込板設置).Text
                        Me._riserCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込20mm以下蹴込板設置).Key)
                        Me._riserCheckBox2.Visible = False
                    Case Is = 4
                        Me._riserCheckBox1.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下蹴込板設置).Text
                        Me._riserCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下蹴込板設置).Key)
                        Me._riserCheckBox2.Visible = False
                    Case Else
                        Me._riserCheckBox1.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Text
                        Me._riserCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Key)
                        Me._riserCheckBox2.Text = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Text
                        Me._riserCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Key)
                        Me._riserCheckBox2.Visible = True
                End Select

                Me._riserGroupBox.Visible = True
            Else
                Me._riserGroupBox.Visible = False
            End If

            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._formCheckBox1.Checked = False
                Me._formCheckBox2.Checked = False
                Me._formCheckBox3.Checked = False
            End If

            '形状
            If isRows = False And levelRank >= 2 Then
                ' Rank 5 offers three shape options and shows the multi-select label. Ranks 2 to 4
                ' offer only 最上段の食い込み in the first box.
                Select Case levelRank
                    Case Is = 5
                        Me._formCheckBox1.Text = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.踊り場付き折れ階段).Text
                        Me._formCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.踊り場付き折れ階段).Key)
                        Me._formCheckBox2.Text = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.滑り止めなし).Text
                        Me._formCheckBox2.Tag = CInt(FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.滑り止めなし).Key)
                        Me._formCheckBox2.Visible = True

                        Me._formCheckBox3.Text = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.段鼻の出なし).Text
                        Me._formCheckBox3.Tag = CInt(FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.段鼻の出なし).Key)
                        Me._formCheckBox3.Visible = True

                        Me._multiSelectableLabel2.Visible = True
                    Case Else
                        Me._formCheckBox1.Text = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Text
                        Me._formCheckBox1.Tag = CInt(FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Key)
                        Me._formCheckBox2.Visible = False
                        Me._formCheckBox3.Visible = False
                        Me._multiSelectableLabel2.Visible = False
                End Select

                Me._formGroupBox.Visible = True
            Else
                Me._formGroupBox.Visible = False
            End If


            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._upDownAuxiliaryCheckBox.Checked = False
            End If

            '階段手摺
            If isRows = False And levelRank >= 2 Then
                ' The handrail option is the both-sides variant at rank 5 and the one-side variant
                ' at ranks 2 to 4. Its text and Tag are replaced, so the rank-change clear above
                ' matters here too.
                Select Case levelRank
                    Case Is = 5
                        Me._upDownAuxiliaryCheckBox.Text = FixedDatas.UnitOPCStairsUpDownAuxiliaryHandrailTypes(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の両側設置).Text
                        Me._upDownAuxiliaryCheckBox.Tag = CInt(FixedDatas.UnitOPCStairsUpDownAuxiliaryHandrailTypes(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の両側設置).Key)
                    Case Else
                        Me._upDownAuxiliaryCheckBox.Text = FixedDatas.UnitOPCStairsUpDownAuxiliaryHandrailTypes(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の片側設置).Text
                        Me._upDownAuxiliaryCheckBox.Tag = CInt(FixedDatas.UnitOPCStairsUpDownAuxiliaryHandrailTypes(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の片側設置).Key)
                End Select

                Me._upDownAuxiliaryLabel.Visible = True
                Me._upDownAuxiliaryCheckBox.Visible = True
            Else
                Me._upDownAuxiliaryLabel.Visible = False
                Me._upDownAuxiliaryCheckBox.Visible = False
            End If

            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._antiFallHandrailCheckBox1.Checked = False
                Me._antiFallHandrailCheckBox2.Checked = False
            End If

            If isRows = False And levelRank >= 2 Then
                ' The anti-fall handrail group has no rank-specific labels and is simply shown for
                ' ranks 2 to 5 when the building is not 長屋.
                Me._antiFallHandrailGroupBox.Visible = True
            Else
                Me._antiFallHandrailGroupBox.Visible = False
            End If

            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._definitiveMethodCheckBox.Checked = False
            End If

            '-----配置を変更----------
            If isRows = False And levelRank >= 2 Then
                ' When the stairs groups are visible, the definitive-method box goes below the
                ' anti-fall group. Otherwise it moves up to the slope group's top to fill the
                ' space left by the hidden groups.
                Me._definitiveMethodCheckBox.Location = New System.Drawing.Point(Me._definitiveMethodCheckBox.Left, Me._antiFallHandrailGroupBox.Bottom + Me._definitiveMethodCheckBox.Margin.Top)
            Else
                Me._definitiveMethodCheckBox.Location = New System.Drawing.Point(Me._definitiveMethodCheckBox.Left, Me._slopeGroupBox.Top)
            End If
            ' The label is placed one pixel below the box's top, so it must run after the box has
            ' moved.
            Me._definitiveMethodLabel.Location = New System.Drawing.Point(Me._definitiveMethodLabel.Left, Me._definitiveMethodCheckBox.Top + 1)

            '-----ランクが前回と違う場合  か 建て方が長屋の項目を解除-----
            If isRows = True Or levelRank <> _lastRank Then
                Me._widthCheckBox.Checked = False
            End If

            'ランクが３だったら可能
            If isRows = False And levelRank = 3 Then
                ' The width option exists only at rank 3 for a non-長屋 building. It is placed under
                ' the definitive-method box with both margins as the gap, and is stretched to two
                ' pixels short of its parent's right edge when it has a parent.
                Me._widthCheckBox.Location = New System.Drawing.Point(Me._widthCheckBox.Left, Me._definitiveMethodCheckBox.Bottom + Me._definitiveMethodCheckBox.Margin.Bottom + Me._widthCheckBox.Margin.Top)
                If Not Me._widthCheckBox.Parent Is Nothing Then
                    Me._widthCheckBox.Width = Me._widthCheckBox.Parent.Width - Me._widthCheckBox.Left - 2
                End If
                Me._widthLabel1.Location = New System.Drawing.Point(Me._widthLabel1.Left, Me._widthCheckBox.Top + 1)
                Me._widthCheckBox.Visible = True
                Me._widthLabel1.Visible = True
                ' The panel ends just below the width box, which is the lowest visible item at
                ' rank 3.
                Me._blockCommonStairsPanel.Size = New System.Drawing.Size(Me._blockCommonStairsPanel.Width, Me._widthCheckBox.Bottom + 1)
            Else
                Me._widthCheckBox.Visible = False
                Me._widthLabel1.Visible = False
                ' Without the width box, the definitive-method box is the last item, so the panel
                ' ends there.
                Me._blockCommonStairsPanel.Size = New System.Drawing.Size(Me._blockCommonStairsPanel.Width, Me._definitiveMethodCheckBox.Bottom + 1)
            End If
        End If

        ' The stairs block is shown for ranks 1 to 5 unless the building is 長屋.
        If isRows = False And levelRank > 0 Then showControls.Add(Me._blockCommonStairsPanel)
#End Region

#Region "昇降機"
        If levelRank <> _lastRank Then
            ' Unchecking the no-elevator box on a rank change happens before it is read in the
            ' next test. So the first call after a rank change always takes the elevator-present
            ' branch.
            Me._nonElevatorCheckBox.Checked = False
        End If

        If Me._nonElevatorCheckBox.Checked = False Then
            If levelRank <> _lastRank Then
                Me._elevatorUseCheckBox1.Checked = False
                Me._elevatorUseCheckBox2.Checked = False
            End If

            Me._elevatorUseGroupBox.Visible = True

            Me._blockElevatorPanel.Size = New System.Drawing.Size(Me._blockElevatorPanel.Width, Me._elevatorUseGroupBox.Bottom + 1)

            ' At ranks 4 and 5 the second use option is hidden, while the second spec option below
            ' is shown only at those ranks.
            Select Case levelRank
                Case Is = 4, 5
                    Me._elevatorUseCheckBox2.Visible = False
                Case Else
                    Me._elevatorUseCheckBox2.Visible = True
            End Select

            '-----ランクが前回と違う場合の項目を解除-----
            If levelRank <> _lastRank Then
                Me._elevatorSpecCheckBox1.Checked = False
                Me._elevatorSpecCheckBox2.Checked = False
            End If

            Select Case levelRank
                Case Is = 4, 5
                    Me._elevatorSpecCheckBox2.Visible = True
                Case Else
                    Me._elevatorSpecCheckBox2.Visible = False
            End Select

            '-----ランクが前回と違う場合の項目を解除-----
            If levelRank <> _lastRank Then
                ' The hall option is cleared on a rank change, but its visibility is not altered
                ' by rank.
                Me._elevatorHallCheckBox.Checked = False
            End If

            '-----ランクが前回と違う場合の項目を解除-----
            If levelRank <> _lastRank Then
                Me._elevatorDifferenceLevelCheckBox1.Checked = False
                Me._elevatorDifferenceLevelCheckBox2.Checked = False
                Me._elevatorDifferenceLevelCheckBox3.Checked = False
            End If

            ' Only the third difference-level box is relabelled: rank 5 gets the 勾配段手すり variant,
            ' and every other rank the 勾配段 variant.
            Select Case levelRank
                Case Is = 5
                    Me._elevatorDifferenceLevelCheckBox3.Text = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手すりの基準に適合).Text
                    Me._elevatorDifferenceLevelCheckBox3.Tag = CInt(FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手すりの基準に適合).Key)
                Case Else
                    Me._elevatorDifferenceLevelCheckBox3.Text = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Text
                    Me._elevatorDifferenceLevelCheckBox3.Tag = CInt(FixedDatas.UnitOPCElevatorDifferenceLevelTypes(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Key)
            End Select

            ' Elevator panels appear only for ranks 3 to 5. The second panel is skipped at rank 3
            ' when the second use option is checked. For example, rank 4 adds both panels, and
            ' rank 3 with that option checked adds only the first. Right after a change to rank 3
            ' the option has just been cleared, so both panels appear.
            If levelRank >= 3 Then
                showControls.Add(Me._blockElevatorPanel)
                If Not (levelRank = 3 And Me._elevatorUseCheckBox2.Checked = True) Then
                    showControls.Add(Me._blockElevatorPanel2)
                End If
            End If
        Else
            Me._elevatorUseGroupBox.Visible = False
            ' With no elevator, the panel is cut to seven pixels below the no-elevator box. It is
            ' added regardless of rank, so it can show even when levelRank is 0.
            Me._blockElevatorPanel.Size = New System.Drawing.Size(Me._blockElevatorPanel.Width, Me._nonElevatorCheckBox.Bottom + 7)
            showControls.Add(Me._blockElevatorPanel)
        End If

#End Region

        Me._descriptionPanel.Visible = True

        ' Layout is suspended so that all the moves and size changes below are applied in one pass
        ' when ResumeLayout runs.
        Me.SuspendLayout()
        ' Blocks are stacked from the rank group's bottom edge at x 0, each as wide as the work
        ' area, with each block starting at the previous block's Bottom. For example, with the
        ' rank group ending at 40 and a 120-pixel corridor panel, the stairs panel starts at 160.
        Dim top As Integer = Me._rankGroupCheckBox.Bottom
        For Each ctl As Control In showControls
            ctl.Visible = True
            ctl.Location = New System.Drawing.Point(0, top)
            ctl.Width = Me._workAreaPanel.Width
            top = ctl.Bottom
        Next


        ' みせるべきコントロール以外を非表示にする
        For Each ctl As Control In Me._workAreaPanel.Controls
            ' Only direct children of _workAreaPanel that are Panels whose Name contains "_block"
            ' (case-sensitive) are hidden. Other controls keep their current visibility.
            If TypeOf ctl Is Panel AndAlso ctl.Name.IndexOf("_block") >= 0 AndAlso Not showControls.Contains(ctl) Then
                ctl.Visible = False
            End If
        Next
        Me.ResumeLayout(True)

        ' This must come after every rank comparison above, because each "rank changed" test
        ' compares against this field.
        Me._lastRank = levelRank

        '現在のタブインデックス順序で再設定
        Me.InitializeTabIndex(Me)

    End Sub

#End Region

End Class
End Namespace
