' Copies the wooden-building deterioration page's check boxes, text box and rank selection into
' the document's BuildingDeterioration section, after the base class has stored its part. Each
' flag is written as the string "True" when its box is checked and removed otherwise, so unchecked
' answers do not linger from an earlier save. Two inputs decide which groups are written: whether
' a credential is used, together with which credential method is selected, and a rank number read
' from the selected rank item's Tag. Groups that do not apply are cleared, often with a single
' RemoveRange over a first and last key. The description panel is saved last.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports System.Windows.Forms


Namespace ZALLALOR
Partial Public Class BuildingDeteriorationWooden
    Inherits BuildingWorkPageFormBase

#Region " Fields "

#End Region ' Fields


#Region " Methods "

    '▼Overrided: WorkPageFormBase
    ''' <summary>【上書】画面の情報を文書に保存します。</summary>
    Public Overrides Sub StorePage()
        ' Runs the base class's store step before this page writes any key. The rest of the method
        ' touches only the BuildingDeterioration section and the description panel.
        MyBase.StorePage()

        ' Every SetValue, RemoveValue and RemoveRange below acts on this one section, keyed by
        ' DocumentBuildingDeteriorationKeys. A checked box is stored as "True", and an unchecked
        ' box is shown by the key being absent, not by "False".
        With _document.BuildingDeterioration

            '床下防湿措置等をすべて削除
            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法)

            '認定書等があるか
            If Me._credentialCheckBox.Checked Then

                '認定書等
                .SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用, "True")

                '活用方法
                If Me._credentialMethodCheckBox1.Checked Then
                    ' Each of the three credential method boxes maps to its own key: box 1 to
                    ' manufacturer certification, box 2 to type approval and box 3 to special
                    ' approval. Because the boxes are tested separately, more than one can be
                    ' stored at once.
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証)
                End If
                If Me._credentialMethodCheckBox2.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定)
                End If
                If Me._credentialMethodCheckBox3.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認)
                End If

                '認定番号
                If Me._credentialNumberTextBox.Text.Length > 0 Then
                    ' The certificate number is stored exactly as typed. An empty text box removes
                    ' the key instead of storing anything.
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号, Me._credentialNumberTextBox.Text)
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
                End If
            Else
                '認定書等をすべて削除
                .RemoveRange(DocumentBuildingDeteriorationKeys.木造_認定書等_活用, DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
            End If

            ' Stays 0 when no rank item is selected. A value of 0 fails every wRankNo > 1 test
            ' below, so the rank-dependent groups are cleared rather than written.
            Dim wRankNo As Integer = 0

            '等級
            If Me._rankCheckGroupManager.CheckedItem IsNot Nothing Then
                ' The rank comes from the selected item's Tag, which must convert to Integer or
                ' CType throws. The same number is stored as text, so a Tag of 3 stores "3".
                wRankNo = CType(Me._rankCheckGroupManager.CheckedItem.Tag, Integer)
                .SetValue(DocumentBuildingDeteriorationKeys.木造_等級, wRankNo.ToString)
            Else
                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_等級)
            End If

            '外壁の軸組等、
            '防腐措置等、地盤、基礎の高さ

            If _credentialCheckBox.Checked AndAlso _credentialCheckGroupManager.CheckedItem IsNot _credentialMethodCheckBox3 Then

                '外壁の軸組等をすべて削除、
                .RemoveRange(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等, _
                             DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)

            Else

                ' Reached when no credential is used or credential method box 3 is the selected
                ' credential item; otherwise the branch above clears everything from the
                ' outer-wall ventilation key to the attic-absent key. Nothing is written here for
                ' rank 0 or 1; for those ranks the later rank test removes the span from the
                ' outer-wall key to the foundation-height key.
                If wRankNo > 1 Then

                    '外壁通気構造等で使用された
                    If Me._outerWallStructureCheckBox.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
                    End If
                    '通気構造等以外
                    If wRankNo = 2 Then
                        ' The "other than ventilation structure" flag is kept only at rank 2. At
                        ' rank 3 or above it is removed even when its box is checked.
                        If Me._nonOuterWallStructureCheckBox.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外)
                        End If
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_通気構造等以外)
                    End If


                    '柱
                    '項目をすべて削除
                    .RemoveRange(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理, _
                                 DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
                    '選択された項目を保存
                    If _outerWallPillarGroupCheckBox.CheckedItem() IsNot Nothing AndAlso _outerWallPillarGroupCheckBox.CheckedItem().Checked Then
                        ' Reached only when the pillar group reports a selected item that is
                        ' itself checked. The pillar keys were just cleared as a range, so a group
                        ' with no checked item leaves every pillar key absent.
                        Dim wCheckBox As CheckBox
                        Dim wType As DataFixedKeyObjectItem(Of BuildingDeteriorationWoodenPillarTypes, BuildingDeteriorationWoodenPillarTypeKeys)
                        Dim wKey As DocumentBuildingDeteriorationKeys

                        ' Every box in the group is visited, not only the selected one, so several
                        ' pillar options can be stored together.
                        For Each wCheckBox In Me._outerWallPillarGroupCheckBox.Items
                            If wCheckBox.Checked Then
                                ' Each pillar box's Tag must hold a DataFixedKeyObjectItem of
                                ' pillar type and pillar type key. Its Key is translated into the
                                ' matching document key.
                                wType = CType(wCheckBox.Tag, DataFixedKeyObjectItem(Of BuildingDeteriorationWoodenPillarTypes, BuildingDeteriorationWoodenPillarTypeKeys))
                                wKey = .ConvertFromBuildingDeteriorationWoodenPillarTypeKey(wType.Key)

                                ' A pillar type key with no document counterpart converts to None
                                ' and is skipped instead of written.
                                If wKey <> DocumentBuildingDeteriorationKeys.None Then
                                    ' Checked.ToString yields "True" here, the same text the other
                                    ' flags store.
                                    .SetValue(wKey, wCheckBox.Checked.ToString)
                                End If
                            Else
                                ' Unchecked boxes are matched by their displayed text, so a
                                ' changed label also needs its Case changed, or its key will not
                                ' be removed here. Rank 3 recognises four labels and rank 2 six;
                                ' any other rank removes nothing in this loop.
                                Select Case wRankNo
                                    Case 3
                                        Select Case wCheckBox.Text
                                            Case "製材、集成材等＋薬剤処理(現場処理可)"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
                                            Case "製材、集成材等＋小径13.5cm"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
                                            Case "製材、集成材等＋耐久性区分D1＋小径12.0cm以上"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
                                            Case "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
                                        End Select
                                    ' Rank 2 also recognises the 12.0cm and durability class D1
                                    ' pillar labels, which the rank 3 list lacks.
                                    Case 2
                                        Select Case wCheckBox.Text
                                            Case "製材、集成材等＋薬剤処理(現場処理可)"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
                                            Case "製材、集成材等＋小径13.5cm"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
                                            Case "製材、集成材等＋小径12.0cm"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm)
                                            Case "製材、集成材等＋耐久性区分D1＋小径12.0cm以上"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
                                            Case "製材、集成材等＋耐久性区分D1"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1)
                                            Case "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
                                                .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
                                        End Select
                                End Select
                            End If
                        Next

                        ' At rank 3 the 12.0cm and durability class D1 pillar keys are removed
                        ' after the loop, even if a checked box wrote them during it. Rank 3
                        ' therefore never keeps those two options.
                        If wRankNo = 3 Then
                            '等級3の場合
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm)
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1)
                        End If
                    End If

                    '軸剤
                    '製材、集成材等
                    If Me._foundationCheckBox1.Checked Then
                        ' The lumber and high-durability-species axis-material flags are stored
                        ' for any rank above 1. The D1 axis-material flag below is limited to rank
                        ' 2.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等)
                    End If
                    'ヒノキ等の高耐久樹種
                    If Me._foundationCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
                    End If
                    '耐久性
                    If wRankNo = 2 Then
                        If Me._foundationCheckBox3.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_耐久性区分D1, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_耐久性区分D1)
                        End If
                    Else
                        ' At rank 3 or above the D1 axis-material flag is dropped even when its
                        ' box is checked.
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_耐久性区分D1)
                    End If

                    '合板
                    'すべての合板を使用している
                    If Me._plywoodCheckBox.Checked Then
                        ' The plywood flag follows the same rule as the axis materials: it is
                        ' stored for every rank above 1, while its D1 sub-flag is limited to rank
                        ' 2.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
                    End If
                    '耐久性区分D1
                    If wRankNo = 2 Then
                        If Me._plywoodCheckBox2.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板_耐久性区分D1, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板_耐久性区分D1)
                        End If
                    Else
                        ' At rank 3 or above the plywood D1 flag is removed regardless of its box.
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板_耐久性区分D1)
                    End If

                    'K3以上の薬剤処理
                    If Me._outerWallK3CheckBox.Checked Then
                        ' The outer-wall K3 treatment and "other" flags, and every sill and
                        ' waterproofing flag after them, map one box to one key. They have no rank
                        ' limit beyond the enclosing rank > 1 test.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
                    End If

                    'その他
                    If Me._outerWallOtherCheckBox.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
                    End If

                    '土台
                    '土台に接する外壁下端水切り
                    If Me._preservativeCheckBox1.Checked Then
                        ' The four sill boxes are independent, so any combination of the four sill
                        ' keys can be stored.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_土台_土台に接する外壁下端水切り, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
                    End If
                    'K3以上の薬剤処理
                    If Me._preservativeCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_土台_K3以上の薬剤処理, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_土台_K3以上の薬剤処理)
                    End If
                    'ヒノキ等の高耐久樹種
                    If Me._preservativeCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
                    End If
                    'その他
                    If Me._preservativeCheckBox4.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_土台_その他, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_土台_その他)
                    End If

                    '防水
                    '浴室
                    '浴室ユニット
                    If Me._waterproofBathroomCheckBox1.Checked Then
                        ' Bathroom and dressing-room waterproofing each have three independent
                        ' boxes, and each box is stored or removed on its own.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_浴室ユニット, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_浴室ユニット)
                    End If
                    '外壁軸組等の防腐措置等
                    If Me._waterproofBathroomCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
                    End If
                    'その他
                    If Me._waterproofBathroomCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_その他, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_その他)
                    End If
                    '脱衣室
                    '防水上有効な仕上げ
                    If Me._waterproofDressingRoomCheckBox1.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
                    End If
                    '外壁軸組等の防腐措置等
                    If Me._waterproofDressingRoomCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
                    End If
                    'その他
                    If Me._waterproofDressingRoomCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_その他, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_その他)
                    End If
                End If

            End If

            '地盤
            If wRankNo > 1 Then

                ' This ground section depends only on rank, not on the credential state that gates
                ' the outer-wall group. The termite "present" flag owns its three detail flags:
                ' they are written only while it is checked, and all four are removed together
                ' when it is not, so a detail flag cannot survive an unchecked parent.
                If Me._termiteRepellingCheckBox1.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_有り, "True")
                    If Me._termiteRepellingDetailCheckBox1.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                    End If

                    If Me._termiteRepellingDetailCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                    End If

                    If Me._termiteRepellingDetailCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他)
                    End If
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_有り)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他)
                End If

                ' The "outside target area" flag does not depend on the termite "present" box and
                ' is stored on its own.
                If Me._termiteRepellingCheckBox2.Checked Then
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_対象区域外, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)
                End If

                '基礎の高さ
                '地面から基礎上端まで400mm以上
                If Me._foundationHeightCheckBox.Checked Then
                    ' Stored for every rank above 1. For rank 0 or 1 the else branch clears the
                    ' whole span from the outer-wall ventilation key to this foundation-height key
                    ' in one RemoveRange.
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
                End If
            Else
                '地面から基礎上端まで400mm以上をのぞく、外壁の軸組等、防腐措置等、地盤をすべて削除
                .RemoveRange(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等, _
                             DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
            End If

            ' The inverse of the earlier credential test: this runs when no credential is used or
            ' method box 3 is the selected credential item. Exactly one of the two tests therefore
            ' passes on each call.
            If (Not Me._credentialCheckBox.Checked) OrElse Me._credentialCheckGroupManager.CheckedItem Is Me._credentialMethodCheckBox3 Then

                '床下防湿措置等
                If wRankNo > 1 Then
                    ' The method key and its three sub-keys are cleared first, so only the option
                    ' chosen below remains.
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)

                    ' The ElseIf chain sets a priority of concrete, then film, then other; if
                    ' boxes 1 and 3 are both checked, only the concrete key is stored. The parent
                    ' method key is not set again here.
                    If Me._dampproofMethodCheckBox1.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート, "True")
                    ElseIf Me._dampproofMethodCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム, "True")
                    ElseIf Me._dampproofMethodCheckBox3.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他, "True")
                    End If

                    ' The ventilation flag owns its three detail flags, as with the termite
                    ' measures: unchecking it removes all four.
                    If Me._underFloorVentilationCheckBox.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置, "True")
                        If Me._underFloorVentilationDetailCheckBox1.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                        End If
                        If Me._underFloorVentilationDetailCheckBox2.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                        End If
                        If Me._underFloorVentilationDetailCheckBox3.Checked Then
                            .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他, "True")
                        Else
                            .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
                        End If
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
                    End If

                    '基礎断熱工法
                    If Me._basicInsulationCheckBox.Checked Then
                        ' The foundation-insulation flag uses a key from the ventilation family
                        ' but is stored independently of the ventilation box.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
                    End If

                    '小屋裏換気
                    '小屋裏有り
                    If Me._atticSpaceVentilationCheckBox1.Checked Then
                        ' Attic-present and attic-absent are separate keys, each copied from its
                        ' own box, so both or neither may be stored.
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏有り, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
                    End If
                    '小屋裏無し
                    If Me._atticSpaceVentilationCheckBox2.Checked Then
                        .SetValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し, "True")
                    Else
                        .RemoveValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
                    End If
                Else
                    '防湿措置、換気措置、小屋裏換気をすべて削除
                    .RemoveRange(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法, _
                                 DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
                End If

                'その他の構造部材
                If Me._otherStructureMaterialCheckBox.Checked Then
                    ' The other-structural-members flag is written for any rank, including 0, but
                    ' only when this credential branch runs.
                    .SetValue(DocumentBuildingDeteriorationKeys.木造_その他の構造部材, "True")
                Else
                    .RemoveValue(DocumentBuildingDeteriorationKeys.木造_その他の構造部材)
                End If

            End If

        End With

        ' The description panel is saved after the With block, into the same BuildingDeterioration
        ' section that received the flags.
        Me.SaveDescription(_descriptionPanel, _document.BuildingDeterioration)

    End Sub
    '▲Overrided: WorkPageFormBase

#End Region ' Methods


End Class
End Namespace
