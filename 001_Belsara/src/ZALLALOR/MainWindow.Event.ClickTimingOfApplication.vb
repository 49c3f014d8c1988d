' Adjusts the open document when the application timing (適用時期) changes. SetSelectRequestTimeData
' sets whether the evaluation items 温熱5_1 and 温熱5_2 must be selected. Depending on the previous
' timing held in _beforeTime, it clears long-term data or re-selects those items. It then calls
' ContaintsUnitThermalDisableRank to find, and by default delete, thermal groups whose rank
' exceeds the new timing's cap. Finally the new timing is stored in the document properties and
' _beforeTime is reset. The branches read _beforeTime, so it must still hold the previous timing
' when SetSelectRequestTimeData runs.
Namespace ZALLALOR
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form


#Region "適用時期ごとに新設したメニュー項目とイベント処理"
    ''' <summary>
    ''' 適用時期の変更を行った時の選択データへの影響を調整する
    ''' </summary>
    ''' <param name="selectTime"></param>
    ''' <remarks></remarks>
    Private Sub SetSelectRequestTimeData(ByVal selectTime As Belsara.DocumentObjects.TimingOfApplicationKeys)
        ' Every branch writes MustSelect into FixedDatas.EvaluationItemTypes rather than into the
        ' active document. The flag is False for the three earlier keys and None, and True for
        ' After221001 and After230401.
        Select Case selectTime
            Case Belsara.DocumentObjects.TimingOfApplicationKeys.Before220219
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = False
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = False
                ' Only this branch calls ClearLongTerm with True, and it does so regardless of the
                ' previous timing; the other branches pass False and only under a condition on
                ' _beforeTime.
                _root.ActiveDocument.ClearLongTerm(True)

            Case Belsara.DocumentObjects.TimingOfApplicationKeys.After220220
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = False
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = False

                '以前の状態が220401未満の場合は何もしない。
                If (_beforeTime >= Belsara.DocumentObjects.TimingOfApplicationKeys.After221001) Then
                    ' The >= compares the enum's underlying values, so a previous timing of
                    ' After221001 itself passes and is cleared, while an unset backup (None)
                    ' passes only if its value sorts at or above After221001.
                    _root.ActiveDocument.ClearLongTerm(False)
                End If

            Case Belsara.DocumentObjects.TimingOfApplicationKeys.After220401
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = False
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = False

                '以前の状態が220401未満の場合は何もしない。
                If (_beforeTime >= Belsara.DocumentObjects.TimingOfApplicationKeys.After221001) Then
                    ' Same rule as the After220220 branch: clear only when the previous timing
                    ' compares at or above After221001.
                    _root.ActiveDocument.ClearLongTerm(False)
                End If

            ' This branch and After230401 share the same body: mandatory selection plus a
            ' move-forward adjustment.
            Case Belsara.DocumentObjects.TimingOfApplicationKeys.After221001
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = True
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = True
                '最新緩和情報のクリア
                If _beforeTime <> 0 AndAlso _beforeTime <> Belsara.DocumentObjects.TimingOfApplicationKeys.None _
                    AndAlso _beforeTime < Belsara.DocumentObjects.TimingOfApplicationKeys.After221001 Then
                    ' Runs only for a move forward from a known earlier timing. Both 0 and None
                    ' are excluded, so a first selection or a timing with no backup does not
                    ' clear.
                    _root.ActiveDocument.ClearLongTerm(False)

                    ' After clearing, 温熱5_1 and 温熱5_2 are switched back to selected on the
                    ' document and on every valid room. A key missing from a room's state
                    ' collection is skipped, not added.
                    Dim meaList As DiagramRoom() = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits
                    ' The two-element array fixes the visiting order: 温熱5_1 first, then 温熱5_2.
                    Dim itemArray As System.Array = System.Array.CreateInstance(GetType(Belsara.FixedDataObjects.EvaluationItemTypeKeys), 2)
                    itemArray.SetValue(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1, 0)
                    itemArray.SetValue(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2, 1)
                    For Each itemKey As Belsara.FixedDataObjects.EvaluationItemTypeKeys In itemArray
                        If _root.ActiveDocument.EvaluationItemSelectedStates.Contains(itemKey) Then
                            _root.ActiveDocument.EvaluationItemSelectedStates(itemKey).Selected = True
                        End If
                        For Each mea As DiagramRoom In meaList
                            If mea.EvaluationItemSelectedStates.Contains(itemKey) Then
                                mea.EvaluationItemSelectedStates(itemKey).Selected = True
                            End If
                        Next
                    Next

                End If

            Case Belsara.DocumentObjects.TimingOfApplicationKeys.After230401
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = True
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = True
                '最新緩和情報のクリア
                If _beforeTime <> 0 AndAlso _beforeTime <> Belsara.DocumentObjects.TimingOfApplicationKeys.None _
                    AndAlso _beforeTime < Belsara.DocumentObjects.TimingOfApplicationKeys.After221001 Then
                    ' Identical to the After221001 handling; a change to one branch has to be
                    ' mirrored here.
                    _root.ActiveDocument.ClearLongTerm(False)

                    Dim meaList As DiagramRoom() = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits
                    Dim itemArray As System.Array = System.Array.CreateInstance(GetType(Belsara.FixedDataObjects.EvaluationItemTypeKeys), 2)
                    itemArray.SetValue(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1, 0)
                    itemArray.SetValue(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2, 1)
                    For Each itemKey As Belsara.FixedDataObjects.EvaluationItemTypeKeys In itemArray
                        If _root.ActiveDocument.EvaluationItemSelectedStates.Contains(itemKey) Then
                            _root.ActiveDocument.EvaluationItemSelectedStates(itemKey).Selected = True
                        End If
                        For Each mea As DiagramRoom In meaList
                            If mea.EvaluationItemSelectedStates.Contains(itemKey) Then
                                mea.EvaluationItemSelectedStates(itemKey).Selected = True
                            End If
                        Next
                    Next
                End If
            ' None only relaxes MustSelect; long-term data stays, and the rank check below is
            ' skipped for it.
            Case Belsara.DocumentObjects.TimingOfApplicationKeys.None
                '最新緩和情報のクリアはしない
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).MustSelect = False
                Belsara.FixedDataObjects.FixedDatas.EvaluationItemTypes(Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).MustSelect = False
        End Select

        ' Called with isClear at its default True, so over-cap groups are deleted; the returned
        ' dictionary is discarded here.
        If selectTime <> Belsara.DocumentObjects.TimingOfApplicationKeys.None Then
            '適用時期に応じて部位に設定されている断熱等性能等級を調整(断熱性)
            ContaintsUnitThermalDisableRank(selectTime)
        End If

        If _root.ActiveDocument IsNot Nothing Then
            _root.ActiveDocument.Properties.TimingOfApplication = selectTime
            ' Selecting None keeps _beforeTime, so a later real selection can still compare
            ' against the timing that was in force before.
            If selectTime <> Belsara.DocumentObjects.TimingOfApplicationKeys.None Then
                'None以外ならバックアップを削除する
                _beforeTime = Belsara.DocumentObjects.TimingOfApplicationKeys.None
            End If
        End If
    End Sub


    '適用時期に応じて部位に設定されている断熱等性能等級を調整（2023年4月適用対応のため新設）
    ''' <summary>
    ''' 部位に設定されている断熱等性能等級が適用時期の上限を超えていないかを確認する
    ''' </summary>
    ''' <param name="selectTime">変更を想定している適用時期</param>
    ''' <param name="isClear">
    ''' 現在のグループの情報をクリアするか
    ''' </param>
    ''' <returns>
    ''' 上限を超えるグループがある評価項目Keyと、その等級一覧を返す.<br/>
    ''' 該当がない場合は空
    ''' </returns>
    Private Function ContaintsUnitThermalDisableRank(ByVal selectTime As Belsara.DocumentObjects.TimingOfApplicationKeys, Optional ByVal isClear As Boolean = True) As Dictionary(Of Belsara.FixedDataObjects.EvaluationItemTypeKeys, List(Of Integer))
        ' Maps each evaluation item key to the ranks found above the cap. A key appears only if at
        ' least one group exceeded it.
        Dim verList As Dictionary(Of Belsara.FixedDataObjects.EvaluationItemTypeKeys, List(Of Integer)) = New Dictionary(Of Belsara.FixedDataObjects.EvaluationItemTypeKeys, List(Of Integer))
        Dim versionList As New List(Of Integer)
        Dim delist As New List(Of Integer)
        ' Walks the keys from 温熱5_1 up to the underlying value 51. Case Else skips everything
        ' except the two keys that have a group document and a cap.
        For selectVer As Belsara.FixedDataObjects.EvaluationItemTypeKeys = Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1 To CType(51, Belsara.FixedDataObjects.EvaluationItemTypeKeys)
            delist.Clear()
            versionList.Clear()
            Dim group As Belsara.DocumentObjects.GroupDocumentBase
            Dim maxLength As Integer
            Select Case selectVer
                Case Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1
                    group = Me._root.ActiveDocument.UnitThermalInsulation
                    ' The cap comes from GetMaxRank for the requested timing; 温熱5_2 uses its own
                    ' table on UnitThermalPrimaryEnergy.
                    maxLength = UnitThermal.GetMaxRank(selectTime)
                Case Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2
                    group = Me._root.ActiveDocument.UnitThermalPrimaryEnergy
                    maxLength = UnitThermalPrimaryEnergy.GetMaxRank(selectTime)
                Case Else
                    Continue For
            End Select

            For Each grp As Belsara.DocumentObjects.Group In group.Groups
                ' The rank is read as text from entry 1 of the group's DataDictionary. Groups
                ' without that entry, or whose text does not parse as an integer, are left
                ' untouched and never removed.
                If Not grp.DataDictionary.ContainsKey(1) Then
                    Continue For
                End If
                Dim rank As Integer
                If Not Integer.TryParse(grp.DataDictionary(1), rank) Then
                    Continue For
                End If
                ' Example: with a cap of 5, a group of rank 6 is recorded and marked for removal,
                ' while a group of rank 5 is kept.
                If rank > maxLength Then
                    If isClear Then
                        ' Before the group is dropped, every dwelling unit is detached from its
                        ' UnitList so no unit keeps pointing at a removed group.
                        For Each mea As DiagramRoom In Me._root.ActiveDocument.DwellingUnits
                            ' グループに属する住戸を外す
                            If grp.UnitList.Contains(mea) Then
                                grp.UnitList.Remove(mea)
                            End If
                        Next
                    End If
                    versionList.Add(rank)
                    ' Removal is deferred until after the loop over group.Groups finishes, so that
                    ' collection is not changed while it is being enumerated.
                    delist.Add(grp.Key)
                End If
            Next

            If versionList.Any Then
                ' A copy is stored because versionList is cleared and reused for the next key.
                verList.Add(selectVer, New List(Of Integer)(versionList))
            End If

            If isClear Then
                For Each flag As Integer In delist
                    ' Groups.Remove is given the group's Key value collected in delist.
                    group.Groups.Remove(flag)
                Next
            End If
        Next

        ' An empty dictionary means no group exceeded its cap. With isClear False, a caller gets
        ' this list without any change to the document.
        Return verList
    End Function
#End Region

End Class
End Namespace
