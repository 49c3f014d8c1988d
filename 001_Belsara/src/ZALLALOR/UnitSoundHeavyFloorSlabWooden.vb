' Shows the wooden floor slab page of the heavy floor impact sound input form and binds it to one
' data block of the sound heavy floor document, picked by the type key passed to the constructor.
' The rank group box drives the page. ReflectionRank stacks the visible block panels under it,
' clears the check boxes of the groups it hides, and rebuilds the list of check boxes that
' ErrorCheck requires. RefreshEnableState then enables or clears the sub options of the two
' framework choices. LoadData copies the stored rank and flags into the controls and then runs
' ReflectionRank so the layout matches; SaveData writes the rank and a "True" string for each
' checked option. The constructor must create the required list before its first ReflectionRank
' call, because that method clears the list.
Namespace ZALLALOR
Public Class UnitSoundHeavyFloorSlabWooden
    Inherits UnitWorkPageSoundFormBase

    '/// フィールド ==============================================================
    Protected _typeKey As SoundDataBlockKeys = SoundDataBlockKeys.None
    ''' <summary>
    ''' Passed as the block argument of every GetDataKey call, so the same offset keys address
    ''' whichever of the four upper or lower, highest or lowest blocks this page edits.
    ''' </summary>
    Protected _dataBlockKey As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.None

    ''' <summary>
    ''' LoadData and SaveData check its ActiveUnitDocument and DestGroup before touching the
    ''' document.
    ''' </summary>
    Protected _parentForm As UnitSoundHeavyFloor = Nothing
    ''' <summary>
    ''' Holds the rank that ReflectionRank last applied to the layout, with the same values as the
    ''' rank item tags (0, 11 or -1).
    ''' </summary>
    Private _lastRank As Int32 = 0

    ''' <summary>
    ''' Groups the two slab structure boxes, which LoadData and SaveData treat as either/or; its
    ''' CheckedChanged reruns the layout and the enable state.
    ''' </summary>
    Private WithEvents _slabTypeCheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Groups framework boxes 3 and 4, whose sub options RefreshEnableState enables or clears; its
    ''' CheckedChanged is handled like the slab type manager's.
    ''' </summary>
    Private WithEvents _frameworkCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>
    ''' Sub1 to Sub3 group the alternative materials under boxes 3 and 4, matching the ElseIf chains
    ''' in LoadData and SaveData; no handlers are attached to them here.
    ''' </summary>
    Private WithEvents _frameworkSub1CheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _frameworkSub2CheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _frameworkSub3CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' The two casing managers group the JAS size choice and the board material choice shown only
    ''' for the 枠組壁工法 slab type.
    ''' </summary>
    Private WithEvents _casingSub1CheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _casingSub2CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Groups the six heavy material boxes, which LoadData and SaveData read and write as one
    ''' ElseIf chain where the first match wins.
    ''' </summary>
    Private WithEvents _heavyMaterialCheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' The ceiling managers group the two board options and the two rock wool options; ceiling box
    ''' 1 stands alone and is required whenever the rank is positive.
    ''' </summary>
    Private WithEvents _ceilingSub1CheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _ceilingSub2CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>
    ''' Rebuilt from scratch by every ReflectionRank call and read in order by ErrorCheck. It stays
    ''' Nothing until the parameterised constructor creates it.
    ''' </summary>
    Private _mustCheckItems As List(Of CheckBox) = Nothing

    '/// プロパティ ==============================================================
#Region "プロパティ"

    ''' <summary>作業領域パネルを取得します。</summary>
    Public Overrides ReadOnly Property WorkAreaPanel() As Panel
        Get
            ' Exposes the designer's scrolling panel, which ReflectionRank relayouts and whose
            ' direct child "_block" panels it shows or hides.
            Return Me._workAreaPanel
        End Get
    End Property

    ''' <summary>遮音等級を取得します。</summary>
    Public ReadOnly Property TypeKey() As SoundDataBlockKeys
        Get
            Return Me._typeKey
        End Get
    End Property

#End Region

    '/// メソッド ================================================================
#Region "メソッド"

    ''' <summary>エラーチェックを行います。</summary>
    ''' <returns>エラーが検出された場合 False</returns>
    Public Overrides Function ErrorCheck() As Boolean

        ' Walks the required boxes in the order ReflectionRank added them and stops at the first
        ' unchecked one. An empty list, as after choosing the "他" rank, passes at once. Example:
        ' rank 11 with 在来軸組木造 checked puts framework boxes 1 and 2 first, so if box 1 is unchecked
        ' its text is reported and nothing after it is tested.
        For Each cb As CheckBox In Me._mustCheckItems
            If Not cb.Checked Then
                ' The box's own caption goes into the message, so renaming a check box changes the
                ' warning text too.
                MessageBox.Show( _
                    "「" & cb.Text & "」がチェックされていません。", _
                    Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Focus moves to the offending box so the user lands on it after the dialog
                ' closes.
                cb.Focus()
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>表示していたシートパネルのデータを読み込みます。</summary>
    Public Overrides Sub LoadData()

        ' With no document or no destination group, nothing is read, but the layout is still
        ' refreshed so the page reflects the current rank selection.
        If Me._parentForm.ActiveUnitDocument Is Nothing OrElse _
            Me._parentForm.ActiveUnitDocument.DestGroup Is Nothing Then
            Me.ReflectionRank()
            Return
        End If

        ' The cast uses the document reference captured in the constructor, not the parent's
        ' current one tested just above.
        Dim doc As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor = _
            DirectCast(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)

        ' The rank is stored as an integer at the 等級 offset of this page's block; 0 here is
        ' treated as "no rank stored".
        Dim rank As Int32 = doc.GetIntValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_等級))
        Dim cb As CheckBox

        ' A nonzero rank selects the rank item whose tag equals it. A stored 11 selects "11cm以上"
        ' and a stored -1 selects "他". A value matching no tag leaves the rank box as it was.
        If rank <> 0 Then
            cb = Me._rankGroupCheckBox.FindItemByTag(rank, True)
            If cb IsNot Nothing Then
                cb.Checked = True
            End If
        End If

        ' Detail flags are read only for a positive rank, so a stored -1 still selects "他" but
        ' loads no structure options, matching SaveData, which writes details only when rank > 0.
        If rank > 0 Then
            ' The text box value lives under the 基準_衝撃音対策等級 key of the block, the same key
            ' SaveData writes it to.
            Me._roomNameTextBox.Text = _
                doc.GetValue(doc.GetDataKey( _
                    Me._dataBlockKey, _
                    Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))

            ' The two slab types are read as an ElseIf chain, so if both flags were stored true
            ' only 在来軸組木造 is checked and the 枠組壁工法 branch is never read.
            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_在来軸組木造)) Then
                Me._slabStructureCheckBox1.Checked = True

                ' The two section size flags are independent, so both boxes can be restored
                ' together; ReflectionRank lists both as required for this slab type.
                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法105mm_240mm)) Then
                    Me._frameworkCheckBox1.Checked = True
                End If

                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法45mm_105mm)) Then
                    Me._frameworkCheckBox2.Checked = True
                End If

                ' 床ばり根太同一 and 床ばり根太相違 are tested independently here, whereas SaveData writes at
                ' most one of them through ElseIf.
                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一)) Then
                    Me._frameworkCheckBox3.Checked = True

                    ' Only the first true flag of each alternative chain is applied. For example,
                    ' if both 合板 and パネル were stored true, only box 3_1 ends up checked.
                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_合板)) Then
                        Me._frameworkCheckBox3_1.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パネル)) Then
                        Me._frameworkCheckBox3_2.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パーティクルボード)) Then
                        Me._frameworkCheckBox3_3.Checked = True
                    End If

                    ' Rock wool, gypsum board and asphalt are independent flags; ReflectionRank
                    ' makes all three required once box 3 is checked.
                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_ロックウール)) Then
                        Me._frameworkCheckBox3_4.Checked = True
                    End If

                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材合板)) Then
                        Me._frameworkCheckBox3_5.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パネル)) Then
                        Me._frameworkCheckBox3_6.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パーティクルボード)) Then
                        Me._frameworkCheckBox3_7.Checked = True
                    End If

                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_石こうボード)) Then
                        Me._frameworkCheckBox3_8.Checked = True
                    End If

                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_アスファルト)) Then
                        Me._frameworkCheckBox3_9.Checked = True
                    End If
                End If

                ' Sub options of box 4 are restored only when its own flag is true, mirroring the
                ' nesting SaveData uses.
                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違)) Then
                    Me._frameworkCheckBox4.Checked = True

                    ' 渡りあごかけ is the single required sub option of box 4, so it is read outside the
                    ' three-way board chain below.
                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_渡りあごかけ)) Then
                        Me._frameworkCheckBox4_1.Checked = True
                    End If

                    If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_合板)) Then
                        Me._frameworkCheckBox4_2.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パネル)) Then
                        Me._frameworkCheckBox4_3.Checked = True
                    ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パーティクルボード)) Then
                        Me._frameworkCheckBox4_4.Checked = True
                    End If
                End If

            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_枠組壁工法)) Then
                Me._slabStructureCheckBox2.Checked = True

                ' The casing options are read only under 枠組壁工法, each pair or triple as its own
                ' first-match chain.
                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS210)) Then
                    Me._casingCheckBox1.Checked = True
                ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS212)) Then
                    Me._casingCheckBox2.Checked = True
                End If

                If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_合板)) Then
                    Me._casingCheckBox3.Checked = True
                ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パネル)) Then
                    Me._casingCheckBox4.Checked = True
                ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パーティクルボード)) Then
                    Me._casingCheckBox5.Checked = True
                End If
            End If

            ' The heavy material is read whatever the slab type, as a six-way chain where the
            ' earliest true flag wins.
            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ35mmモルタル)) Then
                Me._heavyMaterialCheckBox1.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ70mmALCパネル)) Then
                Me._heavyMaterialCheckBox2.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上石こうボード)) Then
                Me._heavyMaterialCheckBox3.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上強化石こうボード)) Then
                Me._heavyMaterialCheckBox4.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_40mm以上強化石こうボード)) Then
                Me._heavyMaterialCheckBox5.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_在来軸組パーティクルボード2枚)) Then
                Me._heavyMaterialCheckBox6.Checked = True
            End If

            ' The finishing material and independent ceiling flags are single booleans;
            ' ReflectionRank makes both boxes required for any positive rank.
            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床仕上げ材_告示8_1)) Then
                Me._finishingMaterialCheckBox.Checked = True
            End If

            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_独立遮音天井)) Then
                Me._ceilingMaterialCheckBox1.Checked = True
            End If

            ' The board and rock wool ceiling options are two separate either/or chains, matching
            ' the two ceiling managers.
            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_12_5mm石こうボード2枚)) Then
                Me._ceilingMaterialCheckBox2.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_15mm強化石こうボード2枚)) Then
                Me._ceilingMaterialCheckBox3.Checked = True
            End If

            If doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_50mmロックウール吸音材)) Then
                Me._ceilingMaterialCheckBox4.Checked = True
            ElseIf doc.GetBoolValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_40mmロックウール)) Then
                Me._ceilingMaterialCheckBox5.Checked = True
            End If
        End If

        ' Only this local reference is dropped; the document itself is still held in
        ' _activeUnitDocument.
        doc = Nothing

        ' Runs after all boxes are set, so the visible panels and the required list are derived
        ' from the loaded values rather than the earlier state.
        Me.ReflectionRank()

    End Sub

    ''' <summary>アクティブなデータブロックにデータを書き込みます。</summary>
    Public Overrides Sub SaveData()

        ' Without a document or destination group nothing is written at all.
        If Me._parentForm.ActiveUnitDocument Is Nothing OrElse _
            Me._parentForm.ActiveUnitDocument.DestGroup Is Nothing Then
            Return
        End If

        Dim doc As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor = _
            DirectCast(Me._activeUnitDocument, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor)

        ' If no rank item is checked, rank stays 0, so neither the rank nor any detail is written
        ' and the block keeps its previous contents.
        Dim rank As Int32 = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then

            ' Item tags are 11 or -1 from the constructor, so the saved rank is always one of
            ' those two strings when an item is checked.
            rank = CInt(Me._rankGroupCheckBox.CheckedItem.Tag)
            doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_等級), rank.ToString)
        End If

        ' Only checked boxes cause a write, each storing the literal string "True" that LoadData
        ' reads back through GetBoolValue; nothing is written for unchecked boxes.
        If rank > 0 Then
            doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級), _
                         Me._roomNameTextBox.Text)

            ' Slab type and framework box 3 or 4 are saved through ElseIf, so at most one of each
            ' pair reaches the document even if both were checked.
            If Me._slabStructureCheckBox1.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_在来軸組木造), "True")

                ' Section sizes are saved independently, unlike the either/or choices around them.
                If Me._frameworkCheckBox1.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法105mm_240mm), "True")
                End If
                If Me._frameworkCheckBox2.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法45mm_105mm), "True")
                End If

                If Me._frameworkCheckBox3.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一), "True")
                    ' Within each alternative group only the first checked box in designer order
                    ' is written.
                    If Me._frameworkCheckBox3_1.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_合板), "True")
                    ElseIf Me._frameworkCheckBox3_2.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パネル), "True")
                    ElseIf Me._frameworkCheckBox3_3.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パーティクルボード), "True")
                    End If

                    If Me._frameworkCheckBox3_4.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_ロックウール), "True")
                    End If

                    If Me._frameworkCheckBox3_5.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材合板), "True")
                    ElseIf Me._frameworkCheckBox3_6.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パネル), "True")
                    ElseIf Me._frameworkCheckBox3_7.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パーティクルボード), "True")
                    End If

                    If Me._frameworkCheckBox3_8.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_石こうボード), "True")
                    End If

                    If Me._frameworkCheckBox3_9.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_アスファルト), "True")
                    End If

                ElseIf Me._frameworkCheckBox4.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違), "True")
                    If Me._frameworkCheckBox4_1.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_渡りあごかけ), "True")
                    End If

                    If Me._frameworkCheckBox4_2.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_合板), "True")
                    ElseIf Me._frameworkCheckBox4_3.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パネル), "True")
                    ElseIf Me._frameworkCheckBox4_4.Checked = True Then
                        doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パーティクルボード), "True")
                    End If
                End If

            ElseIf Me._slabStructureCheckBox2.Checked = True Then
                ' The casing options are saved only under 枠組壁工法; ReflectionRank has cleared the
                ' framework group for this slab type, so no framework flags accompany them.
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_枠組壁工法), "True")

                If Me._casingCheckBox1.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS210), "True")
                ElseIf Me._casingCheckBox2.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS212), "True")
                End If

                If Me._casingCheckBox3.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_合板), "True")
                ElseIf Me._casingCheckBox4.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パネル), "True")
                ElseIf Me._casingCheckBox5.Checked = True Then
                    doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パーティクルボード), "True")
                End If
            End If

            ' The heavy material, finishing and ceiling flags are saved for both slab types, since
            ' their panel is shown for any positive rank.
            If Me._heavyMaterialCheckBox1.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ35mmモルタル), "True")
            ElseIf Me._heavyMaterialCheckBox2.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ70mmALCパネル), "True")
            ElseIf Me._heavyMaterialCheckBox3.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上石こうボード), "True")
            ElseIf Me._heavyMaterialCheckBox4.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上強化石こうボード), "True")
            ElseIf Me._heavyMaterialCheckBox5.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_40mm以上強化石こうボード), "True")
            ElseIf Me._heavyMaterialCheckBox6.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_在来軸組パーティクルボード2枚), "True")
            End If

            If Me._finishingMaterialCheckBox.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_床仕上げ材_告示8_1), "True")
            End If

            If Me._ceilingMaterialCheckBox1.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_独立遮音天井), "True")
            End If

            If Me._ceilingMaterialCheckBox2.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_12_5mm石こうボード2枚), "True")
            ElseIf Me._ceilingMaterialCheckBox3.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_15mm強化石こうボード2枚), "True")
            End If

            If Me._ceilingMaterialCheckBox4.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_50mmロックウール吸音材), "True")
            ElseIf Me._ceilingMaterialCheckBox5.Checked = True Then
                doc.SetValue(doc.GetDataKey(Me._dataBlockKey, Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_40mmロックウール), "True")
            End If
        End If

        ' Drops the local reference only; the document is not saved or closed here.
        doc = Nothing

    End Sub

    ''' <summary>
    ''' Derives the page layout from the rank and the slab type: it collects the panels to show and
    ''' the groups to clear, rebuilds the required list, clears the boxes of the hidden groups,
    ''' stacks the shown panels below the rank box, and hides the remaining "_block" panels.
    ''' Example: rank 11 with 枠組壁工法 checked shows the slab type, casing and other panels, clears the
    ''' framework group, and requires only the finishing box and ceiling box 1.
    ''' </summary>
    Private Sub ReflectionRank()

        ' Skipped entirely while the inherited PageResetting flag is set, leaving the required
        ' list and panel visibility untouched.
        If Me.PageResetting Then
            Return
        End If

        Dim controlList As New System.Collections.Generic.List(Of Control)
        Dim resetGroup As New System.Collections.Generic.List(Of GroupBox)
        Dim rank As Int32
        Dim nextY As Int32

        rank = 0
        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            ' The object Tag is assigned to an Int32 without a conversion, so it must hold a
            ' numeric value such as the 11 or -1 added in the constructor.
            rank = Me._rankGroupCheckBox.CheckedItem.Tag
        End If

        ' Cleared before rebuilding so that boxes from a previous slab type or rank never stay
        ' required.
        Me._mustCheckItems.Clear()

        ' For a positive rank the slab type panel and the other panel are always shown. The
        ' framework or casing panel is added only when its slab type is checked, and its group is
        ' cleared otherwise.
        If rank > 0 Then

            controlList.Add(Me._blockSlabTypePanel)
            If Me._slabStructureCheckBox1.Checked = True Then
                controlList.Add(Me._blockFrameworkPanel)
                Me._mustCheckItems.Add(Me._frameworkCheckBox1)
                Me._mustCheckItems.Add(Me._frameworkCheckBox2)
                If Me._frameworkCheckBox3.Checked = True Then
                    Me._mustCheckItems.Add(Me._frameworkCheckBox3_4)
                    Me._mustCheckItems.Add(Me._frameworkCheckBox3_8)
                    Me._mustCheckItems.Add(Me._frameworkCheckBox3_9)
                End If
                If Me._frameworkCheckBox4.Checked = True Then
                    Me._mustCheckItems.Add(Me._frameworkCheckBox4_1)
                End If
            Else
                ' Clearing the hidden framework group keeps SaveData and the enable state
                ' consistent with what the user can see.
                resetGroup.Add(Me._frameworkGroupBox)
            End If

            If Me._slabStructureCheckBox2.Checked = True Then
                controlList.Add(Me._blockCasingPanel)
            Else
                resetGroup.Add(Me._casingGroupBox)
            End If

            controlList.Add(Me._blockOtherPanel)
            Me._mustCheckItems.Add(Me._finishingMaterialCheckBox)
            Me._mustCheckItems.Add(Me._ceilingMaterialCheckBox1)
        Else

            resetGroup.Add(Me._frameworkGroupBox)
            resetGroup.Add(Me._casingGroupBox)

            resetGroup.Add(Me._heavyMaterialGroupBox)
            resetGroup.Add(Me._finishingMaterialGroupBox)
            resetGroup.Add(Me._ceilingMaterialGroupBox)

        End If

        '一度チェックを倒す。
        Me.SuspendLayout()

        ' Only CheckBoxes that are direct children of each GroupBox are cleared; boxes nested
        ' inside another container within the group are not reached.
        For Each gpb As GroupBox In resetGroup
            For Each ctl As Control In gpb.Controls
                If TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = False
                End If
            Next
        Next

        ' The current vertical scroll offset is saved so the user keeps their place after the
        ' panels are moved.
        Dim top10 As Int32 = Me._workAreaPanel.VerticalScroll.Value

        ' Scrolling is switched off while panels are repositioned and switched back on afterwards,
        ' with the saved offset applied again.
        Me._workAreaPanel.AutoScroll = False
        Me._workAreaPanel.Refresh()

        ' Panels are stacked in controlList order from the bottom of the rank box. Example: rank
        ' box bottom 40, a panel with top and bottom margins of 3 and height 100 goes to y=43, and
        ' the next panel starts after y=146.
        nextY = Me._rankGroupCheckBox.Bottom
        For Each ctl As Control In controlList

            ctl.Visible = True
            ctl.Location = New Point(0, nextY + ctl.Margin.Top)
            nextY = ctl.Bottom + ctl.Margin.Bottom

        Next

        ' Visibility depends on naming: only direct Panel children whose Name contains "_block"
        ' are hidden, so a block panel renamed without that text would stay visible whatever the
        ' rank.
        For Each ctl As Control In Me._workAreaPanel.Controls
            If TypeOf ctl Is Panel AndAlso _
                 ctl.Name.IndexOf("_block") >= 0 AndAlso _
                 Not controlList.Contains(ctl) Then

                ctl.Visible = False
            End If
        Next

        Me._workAreaPanel.AutoScroll = True
        ' Horizontal scrolling is reset to the left edge, while the vertical offset saved earlier
        ' is restored next.
        Me._workAreaPanel.HorizontalScroll.Value = 0
        ' AutoScrollPosition takes a positive offset when set, so the saved VerticalScroll.Value
        ' can be passed as it is.
        Me._workAreaPanel.AutoScrollPosition = New Point(0, top10)

        Me.ResumeLayout(True)

        '値をセット
        Me._lastRank = rank

        ' Called again after visibility changes, on the whole page rather than only the work area
        ' as in the constructor.
        InitializeTabIndex(Me)

    End Sub

    ''' <summary>
    ''' Enables the nine sub options of framework box 3 only while it is checked and the four of box
    ''' 4 only while box 4 is checked; whenever a parent is unchecked its sub options are also
    ''' unchecked, so no hidden choice can be saved. Example: unchecking box 3 disables and clears
    ''' 3_1 through 3_9, including the three that ReflectionRank had made required.
    ''' </summary>
    Private Sub RefreshEnableState()

        Dim flag As Boolean = Me._frameworkCheckBox3.Checked

        Dim grp As New List(Of CheckBox)
        grp.Add(Me._frameworkCheckBox3_1)
        grp.Add(Me._frameworkCheckBox3_2)
        grp.Add(Me._frameworkCheckBox3_3)
        grp.Add(Me._frameworkCheckBox3_4)
        grp.Add(Me._frameworkCheckBox3_5)
        grp.Add(Me._frameworkCheckBox3_6)
        grp.Add(Me._frameworkCheckBox3_7)
        grp.Add(Me._frameworkCheckBox3_8)
        grp.Add(Me._frameworkCheckBox3_9)

        For Each cb As CheckBox In grp
            cb.Enabled = flag
            If flag = False Then
                cb.Checked = False
            End If
        Next

        flag = Me._frameworkCheckBox4.Checked

        grp.Clear()
        grp.Add(Me._frameworkCheckBox4_1)
        grp.Add(Me._frameworkCheckBox4_2)
        grp.Add(Me._frameworkCheckBox4_3)
        grp.Add(Me._frameworkCheckBox4_4)

        For Each cb As CheckBox In grp
            cb.Enabled = flag
            If flag = False Then
                cb.Checked = False
            End If
        Next

    End Sub

#End Region

    '/// コンストラクタ ==========================================================
#Region "コンストラクタ"

    ''' <summary>IDEでのデザイン作業用のコンストラクタです。</summary>
    Public Sub New()
        ' Leaves the document, type key and block key at their defaults and creates no check group
        ' managers or required list.
        MyBase.New()

        Me.InitializeComponent()

    End Sub

    ''' <summary>新しいクラスのインスタンスを初期化します。</summary>
    Public Sub New(ByVal root As Root, _
                   ByVal parentForm As UnitSoundHeavyFloor, _
                   ByVal typeKeyValue As SoundDataBlockKeys)
        ' Binds the page to the parent form and one of four blocks, builds the rank items and
        ' check groups, then applies the initial layout and enable state.
        MyBase.New()

        '/// この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        Me._parentForm = parentForm
        ' Captures the parent's current document once; LoadData and SaveData later cast this
        ' stored reference.
        Me._activeUnitDocument = Me._parentForm.ActiveUnitDocument
        Me._typeKey = typeKeyValue

        ' Each sound block key maps to a header caption and the matching document block key; any
        ' other key leaves the header text unchanged and the block key as None.
        Select Case Me._typeKey
            Case SoundDataBlockKeys.上階_最高
                Me._headerLabel1.Text = "上階界床 - 最高"
                Me._dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
            Case SoundDataBlockKeys.上階_最低
                Me._headerLabel1.Text = "上階界床 - 最低"
                Me._dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
            Case SoundDataBlockKeys.下階_最高
                Me._headerLabel1.Text = "下階界床 - 最高"
                Me._dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
            Case SoundDataBlockKeys.下階_最低
                Me._headerLabel1.Text = "下階界床 - 最低"
                Me._dataBlockKey = Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
        End Select

        '/// 初期化
#Region "初期化"
        ' Design settings are applied before the rank items and groups are built.
        InitializeControlDesignSettings(Me)

        '作業領域にコントロールを追加
        Me._inputControls = New List(Of Control)
        Me._saveValues = New Dictionary(Of Control, Object)

        ' The rank box gets two items: "11cm以上" with tag 11 and "他" with tag -1. Because only tags
        ' above zero open the detail panels, choosing "他" hides everything below the rank box.
        With Me._rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            ' AddItem returns the item's control, which is collected in _inputControls.
            Me._inputControls.Add(.AddItem("11cm以上", 11))
            Me._inputControls.Add(.AddItem("他", -1))
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = 80
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' Each manager receives boxes that LoadData and SaveData handle as either/or choices; only
        ' the slab type and main framework managers have handlers in this class.
        Me._slabTypeCheckGroupManager = New CheckGroupManager
        Me._slabTypeCheckGroupManager.AddItem(Me._slabStructureCheckBox1)
        Me._slabTypeCheckGroupManager.AddItem(Me._slabStructureCheckBox2)


        Me._frameworkCheckGroupManager = New CheckGroupManager
        Me._frameworkCheckGroupManager.AddItem(Me._frameworkCheckBox3)
        Me._frameworkCheckGroupManager.AddItem(Me._frameworkCheckBox4)

        Me._frameworkSub1CheckGroupManager = New CheckGroupManager
        Me._frameworkSub1CheckGroupManager.AddItem(Me._frameworkCheckBox3_1)
        Me._frameworkSub1CheckGroupManager.AddItem(Me._frameworkCheckBox3_2)
        Me._frameworkSub1CheckGroupManager.AddItem(Me._frameworkCheckBox3_3)

        Me._frameworkSub2CheckGroupManager = New CheckGroupManager
        Me._frameworkSub2CheckGroupManager.AddItem(Me._frameworkCheckBox3_5)
        Me._frameworkSub2CheckGroupManager.AddItem(Me._frameworkCheckBox3_6)
        Me._frameworkSub2CheckGroupManager.AddItem(Me._frameworkCheckBox3_7)

        Me._frameworkSub3CheckGroupManager = New CheckGroupManager
        Me._frameworkSub3CheckGroupManager.AddItem(Me._frameworkCheckBox4_2)
        Me._frameworkSub3CheckGroupManager.AddItem(Me._frameworkCheckBox4_3)
        Me._frameworkSub3CheckGroupManager.AddItem(Me._frameworkCheckBox4_4)


        Me._casingSub1CheckGroupManager = New CheckGroupManager
        Me._casingSub1CheckGroupManager.AddItem(Me._casingCheckBox1)
        Me._casingSub1CheckGroupManager.AddItem(Me._casingCheckBox2)

        Me._casingSub2CheckGroupManager = New CheckGroupManager
        Me._casingSub2CheckGroupManager.AddItem(Me._casingCheckBox3)
        Me._casingSub2CheckGroupManager.AddItem(Me._casingCheckBox4)
        Me._casingSub2CheckGroupManager.AddItem(Me._casingCheckBox5)

        Me._heavyMaterialCheckGroupManager = New CheckGroupManager
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox1)
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox2)
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox3)
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox4)
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox5)
        Me._heavyMaterialCheckGroupManager.AddItem(Me._heavyMaterialCheckBox6)

        Me._ceilingSub1CheckGroupManager = New CheckGroupManager
        Me._ceilingSub1CheckGroupManager.AddItem(Me._ceilingMaterialCheckBox2)
        Me._ceilingSub1CheckGroupManager.AddItem(Me._ceilingMaterialCheckBox3)

        Me._ceilingSub2CheckGroupManager = New CheckGroupManager
        Me._ceilingSub2CheckGroupManager.AddItem(Me._ceilingMaterialCheckBox4)
        Me._ceilingSub2CheckGroupManager.AddItem(Me._ceilingMaterialCheckBox5)

        '必須の CheckBox
        Me._mustCheckItems = New List(Of CheckBox)

        ' Tab order is first set on the work area panel; ReflectionRank sets it again on the whole
        ' page after each relayout.
        InitializeTabIndex(Me._workAreaPanel)

        ' The required list has just been created, so this first call can clear and fill it;
        ' calling it any earlier would fail on a Nothing list.
        Me.ReflectionRank()
        ' Brings the framework sub options in line with the initial state of boxes 3 and 4.
        Me.RefreshEnableState()

#End Region 'End_初期化

    End Sub

#End Region

    '/// プライベート イベント ===================================================
#Region "プライベート イベント"

    ''' <summary>
    ''' Relayout runs before the enable state, so the required list is rebuilt first and the sub
    ''' options are cleared after that.
    ''' </summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        Me.ReflectionRank()
        Me.RefreshEnableState()
    End Sub

    ''' <summary>
    ''' Only slab type and main framework changes affect the visible panels and the required list;
    ''' the material sub-groups do not, so they have no handler.
    ''' </summary>
    Private Sub OnCheckGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _slabTypeCheckGroupManager.CheckedChanged, _
                                                                                                                                         _frameworkCheckGroupManager.CheckedChanged
        Me.ReflectionRank()
        Me.RefreshEnableState()
    End Sub

#End Region

End Class
End Namespace
