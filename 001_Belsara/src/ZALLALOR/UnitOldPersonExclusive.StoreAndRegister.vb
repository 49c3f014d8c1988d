' Copies the checkbox selections on this page into the destination group of the active document as
' string values, keyed by DocumentUnitOldPersonExclusiveKeys, and checks a selection before it is
' registered. The page reads the rank from the Tag of the checked item in _rankGroupCheckBox, and
' that rank decides which keys StorePage writes, how many home-elevator items
' RegistButtonClickEvent requires, and what the summary says. The "no stairs" checkbox works with
' the room dialogs: when it is clear, maisonette rooms are preselected, and when it is set,
' maisonette units are refused at confirmation. Each override calls its base member first, except
' where a failed check returns before the base call.
Imports Belsara.DocumentObjects
Imports Belsara.UserControlObjects
Namespace ZALLALOR
Partial Public Class UnitOldPersonExclusive
    Inherits UnitWorkPageFormBase

    ''' <summary>値を保存します。</summary>
    Public Overrides Sub StorePage()

        ' When CancelStorePage is set, the method returns before even the base store runs, so the
        ' document keeps whatever it held before.
        If CancelStorePage Then Return

        ' The base store runs first, and the null guard comes after it, so the base part is saved
        ' even when there is no destination group to fill.
        MyBase.StorePage()
        If ActiveUnitDocument Is Nothing OrElse ActiveUnitDocument.DestGroup Is Nothing Then Return

        '対象住戸種別の取得・設定
        '=================================================================================
        Dim document As DocumentUnitOldPersonExclusive = ActiveUnitDocument
        ' The dictionary is cleared on every store so that it holds only what the boxes show now;
        ' otherwise a stair value saved earlier would remain after "no stairs" is checked.
        document.DestGroup.DataDictionary.Clear()

        '等級
        Dim iRank As Integer = 0
        ' With no rank item checked, iRank stays 0, no rank key is written, and the Else branch
        ' below stores only the small rank-0/1 set.
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then
            iRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)
            document.SetValue(DocumentUnitOldPersonExclusiveKeys.等級, iRank.ToString())
        End If
        '=================================================================================

        '対象部位
        '=================================================================================
        If iRank > 1 Then
            '(共通)
            '-------------------------------------------
            '部屋の配置等
            If _roomArrangementCheckBox1.Checked Then
                ' The checked box's Tag is the code that is stored. Box 1 is tested first, so if
                ' both boxes are checked, box 1's value is the one saved.
                Dim val As Integer = _roomArrangementCheckBox1.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の配置等, val.ToString())
            ElseIf _roomArrangementCheckBox2.Checked Then
                Dim val As Integer = _roomArrangementCheckBox2.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の配置等, val.ToString())
            End If

            '段差_日常生活空間内
            If _lifeSpaceCheckBox1.Checked Then
                Dim val As Integer = _lifeSpaceCheckBox1.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内, val.ToString())
            Else
                ' When this box is clear, "-1" is written instead of leaving the key out, so a
                ' reader can tell "not chosen" from "never stored". The second living-space key
                ' below is simply left absent.
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内, "-1")
            End If
            '段差_日常生活空間内2
            If _lifeSpaceCheckBox2.Checked Then
                Dim val As Integer = _lifeSpaceCheckBox2.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内2, val.ToString())
            End If
            '段差_日常生活空間外
            If _outOfLifespaceCheckBox.Checked Then
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間外, "True")
            End If

            '階段_階段無し
            If _notApplicableStairsCheckBox.Checked Then
                ' With "no stairs" checked, only this flag is written, and every stair detail key
                ' is skipped even if its boxes are still checked.
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し, "True")
            Else
                '階段_勾配等
                If _slopeCheckBox1.Checked Then
                    Dim val As Integer = _slopeCheckBox1.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等, val.ToString())
                ElseIf _slopeCheckBox2.Checked Then
                    Dim val As Integer = _slopeCheckBox2.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等, val.ToString())
                Else
                    ' Neither slope choice checked stores "-1", the same convention as the riser
                    ' key below.
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等, "-1")
                End If
                '階段_勾配等_日常生活空間外
                If _slopeCheckBox3.Checked Then
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_日常生活空間外, "True")
                End If

                '階段_蹴込み
                If _riserCheckBox1.Checked Then
                    Dim val As Integer = _riserCheckBox1.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み, val.ToString())
                ElseIf _riserCheckBox2.Checked Then
                    Dim val As Integer = _riserCheckBox2.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み, val.ToString())
                Else
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み, "-1")
                End If
                '階段_蹴込み_日常生活空間外
                If _riserCheckBox3.Checked Then
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_日常生活空間外, "True")
                End If

                '階段_形式等
                If _formCheckBox1.Checked Then
                    Dim val As Integer = _formCheckBox1.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等, val.ToString())
                ElseIf _formCheckBox2.Checked Then
                    Dim val As Integer = _formCheckBox2.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等, val.ToString())
                End If
                ' The outside-living-space form flag is stored only at rank 4. At any other rank,
                ' _formCheckBox3 is ignored here.
                If iRank = 4 And _formCheckBox3.Checked Then
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等_日常生活空間外, "True")
                End If

                '階段_滑り防止
                If _antiSlipCheckBox1.Checked Then
                    Dim val As Integer = _antiSlipCheckBox1.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止, val.ToString())
                ElseIf _antiSlipCheckBox2.Checked Then
                    Dim val As Integer = _antiSlipCheckBox2.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止, val.ToString())
                End If

                '階段_段鼻
                If _nosingCheckBox1.Checked Then
                    Dim val As Integer = _nosingCheckBox1.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_段鼻, val.ToString())
                ElseIf _nosingCheckBox2.Checked Then
                    Dim val As Integer = _nosingCheckBox2.Tag
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_段鼻, val.ToString())
                End If

                '階段_階段の幅員等
                If _stairsWidthCheckBox.Checked Then
                    ' The stairs-width item is a plain flag. Its presence means checked, because
                    ' the dictionary was cleared above.
                    document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等, "True")
                End If
            End If

            '手摺_手摺の設置
            If _handrailSetupCheckBox.Checked Then
                Dim val As Integer = _handrailSetupCheckBox.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置, val.ToString())
            End If
            '手摺_転落防止手摺の設置
            If _antiFallHandrailCheckBox.Checked Then
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.手摺_転落防止手摺の設置, "True")
            End If
            '手摺_バルコニー
            If _balconyHandrailCheckBox.Checked Then
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー, "True")
            End If

            'レベル2以上
            '-------------------------------------------
            '通路の幅員_通路の幅員
            If _passageWidthCheckBox.Checked Then
                ' These passage-width and room-dimension keys are written only in the rank-above-1
                ' branch, and the single-box items store the box's Tag rather than "True".
                Dim val As Integer = _passageWidthCheckBox.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員, val.ToString())
            End If
            '通路の幅員_出入口の幅員
            If _doorwayWidthCheckBox1.Checked Then
                Dim val As Integer = _doorwayWidthCheckBox1.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員, val.ToString())
            End If
            '通路の幅員_出入口の幅員2
            If _doorwayWidthCheckBox2.Checked Then
                Dim val As Integer = _doorwayWidthCheckBox2.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2, val.ToString())
            End If
            '通路の幅員_出入口の幅員3
            If _doorwayWidthCheckBox3.Checked Then
                Dim val As Integer = _doorwayWidthCheckBox3.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3, val.ToString())
            End If

            '部屋の寸法_浴室
            If _bathroomDimensionCheckBox.Checked Then
                Dim val As Integer = _bathroomDimensionCheckBox.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室, val.ToString())
            End If
            '部屋の寸法_便所
            If _toiletDimensionCheckBox1.Checked Then
                Dim val As Integer = _toiletDimensionCheckBox1.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所, val.ToString())
            End If
            '部屋の寸法_便所_腰掛け式便器
            If _toiletDimensionCheckBox2.Checked Then
                Dim val As Integer = _toiletDimensionCheckBox2.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器, val.ToString())
            End If
            '部屋の寸法_特定寝室面積
            If _specialBedroomAreaCheckBox.Checked Then
                Dim val As Integer = _specialBedroomAreaCheckBox.Tag
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積, val.ToString())
            End If

        Else
            '階段_階段無し
            If _notApplicableStairsCheckBox.Checked Then
                ' At rank 0 or 1, the stairs-width flag is stored only when "no stairs" is clear,
                ' and at most one of the two stair keys is written.
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し, "True")
            ElseIf _stairsWidthCheckBox.Checked Then
                '階段_階段の幅員等
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等, "True")
            End If
            '手摺_バルコニー
            If _balconyHandrailCheckBox.Checked Then
                ' The balcony handrail flag is written at every rank, both here and in the upper
                ' branch.
                document.SetValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー, "True")
            End If
        End If
        '=================================================================================

        Call Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
        document = Nothing

    End Sub

#Region "はめ込みボタン押下チェック"
    ''' <summary>
    ''' はめ込みボタンを押下時に呼び出されます。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The rank is read again from the control here rather than from the document, so the check
        ' uses what is on screen even if the page has not been stored.
        Dim iRank As Integer = 0
        If _rankGroupCheckBox.CheckedItem IsNot Nothing Then iRank = CInt(_rankGroupCheckBox.CheckedItem.Tag)

        ' The home-elevator relief check applies only when the unit has stairs and the rank is 2
        ' or more.
        If Not Me._notApplicableStairsCheckBox.Checked And iRank >= 2 Then
            Dim valid As Boolean = False
            ' cnt counts the checked items that apply the home-elevator relief. Which items count
            ' depends on the rank.
            Dim cnt As Integer = 0
            '勾配:緩やか
            If Me._slopeCheckBox2.Checked Then cnt += 1
            '蹴込み:110㎜以下
            If Me._riserCheckBox2.Checked Then cnt += 1

            ' Rank 4 adds the form item. Rank 5 adds that item plus anti-slip and nosing, so the
            ' most cnt can reach is 2, 3 or 5 for ranks 2–3, 4 and 5.
            If iRank >= 4 Then
                '形式等：ホームエレベーター
                If Me._formCheckBox2.Checked Then cnt += 1
                If iRank = 5 Then
                    '滑り止め：有り
                    If Me._antiSlipCheckBox2.Checked Then cnt += 1
                    '段鼻：丸形状
                    If Me._nosingCheckBox2.Checked Then cnt += 1
                End If
            End If

            ' The relief is valid only when every counted item is checked. For example, rank 4
            ' with gentle slope and low riser checked but without the home elevator gives cnt 2
            ' against the 3 required, so it is invalid.
            If iRank <= 3 Then
                valid = (cnt = 2)

            ElseIf iRank = 4 Then
                valid = (cnt = 3)

            ElseIf iRank = 5 Then
                valid = (cnt = 5)

            End If

            ' cnt 0 means the relief is not used at all, so registration goes on. Only a partial
            ' use produces the warning.
            If cnt > 0 And Not valid Then
                ' The message names the span of items from slope up to the last item counted for
                ' the rank. For example, rank 4 reads "勾配～形式等".
                Dim msg As String = "ホームエレベーターによる緩和を用いる場合は、" & vbCrLf
                msg &= "勾配～"

                Select Case iRank
                    Case 2, 3
                        msg &= "蹴込み"
                    Case 4
                        msg &= "形式等"
                    Case 5
                        msg &= "段鼻"
                End Select

                ' msg already holds its opening text at this point, so this test passes and the
                ' warning is shown whenever this branch is reached.
                If msg.Length > 0 Then
                    msg &= "すべての項目において、" & vbCrLf
                    msg &= "「ホームエレベーター＋追加要件」を満たす必要があります。"
                    System.Windows.Forms.MessageBox.Show(msg, System.Windows.Forms.Application.ProductName, _
                                                         System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    ' Returning here skips the base registration, so a partial relief selection is
                    ' never registered.
                    Return
                End If
            End If
        End If

        ' The base registration runs only when the relief check passed or did not apply.
        MyBase.RegistButtonClickEvent(sender, e)

    End Sub

    '===========================================================================================
    '追加プロシージャー
    '===========================================================================================

    ''' <summary>
    ''' 選択住戸種別新規追加のDiagramの初期化後に発生するイベントに対応するイベントに対する既定の処理を行います
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnInitializeRoomSelection(ByVal e As InitializeRoomSelectionEventArgs)

        ' The base initialization runs first, and this method may then replace the selection it
        ' made.
        MyBase.OnInitializeRoomSelection(e)

        ' When the unit has stairs, the selection becomes every drawing item of every maisonette
        ' room, and the first item added becomes the active item. When "no stairs" is checked, the
        ' base selection stays as it is.
        If Not _notApplicableStairsCheckBox.Checked Then
            '既に選択されている部分を解除する
            e.DDE.SelectedItems.Clear()
            Dim firstFlag As Boolean = True
            For Each room As DiagramRoom In Me._document.DiagramRoot.Rooms
                If room.IsMaisonetteUnit Then
                    For Each item As DiagramDrawingItem In room.DrawingItems
                        e.DDE.SelectedItems.Add(item)
                        If firstFlag Then
                            firstFlag = False
                            e.DDE.ActiveItem = item
                        End If
                    Next
                End If
            Next
            ' The diagram is redrawn so that the replaced selection is shown.
            e.DDE.Draw()
        End If

    End Sub 'OnInitializeRoomSelection

    ''' <summary>
    ''' 入力項目（階段）が存在するか否かチェック
    ''' </summary>
    ''' <returns>存在する場合True</returns>
    ''' <remarks></remarks>
    Private Function IsStairInputted() As Boolean
        ' Returns True only when "no stairs" is clear and at least one stair box, including the
        ' outside-living-space ones, is checked. Otherwise it returns False.
        Dim ret As Boolean = False
        If Not Me._notApplicableStairsCheckBox.Checked Then
            If Me._slopeCheckBox1.Checked Or _
               Me._slopeCheckBox2.Checked Or _
               Me._slopeCheckBox3.Checked Or _
               Me._riserCheckBox1.Checked Or _
               Me._riserCheckBox2.Checked Or _
               Me._riserCheckBox3.Checked Or _
               Me._formCheckBox1.Checked Or _
               Me._formCheckBox2.Checked Or _
               Me._formCheckBox3.Checked Or _
               Me._antiSlipCheckBox1.Checked Or _
               Me._antiSlipCheckBox2.Checked Or _
               Me._nosingCheckBox1.Checked Or _
               Me._nosingCheckBox2.Checked Or _
               Me._stairsWidthCheckBox.Checked Then
                ret = True
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 選択住戸種別新規追加のGroupConfirmDialog上でのOKボタンが押下時の処理を行います
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)

        ' The base handler runs first, and this method can then cancel the confirmation.
        MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

        If Me._notApplicableStairsCheckBox.Checked Then
            'ConfirmDialogから指定されたDiagramDrawingItem()に入っている住戸を
            '"階段無し"の住戸とすることができるかを確認する
            Dim targetRooms() As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)

            '「階段無し」が選択されたが、メゾネット住戸が指定された場合は、警告してキャンセル
            Dim msg As String = ""
            ' Collects the unit numbers of maisonette rooms among the chosen units into a
            ' comma-separated list, for example "101,203". An empty list means nothing is refused.
            For Each room As DiagramRoom In targetRooms
                If room.IsMaisonetteUnit Then
                    If msg.Length > 0 Then msg &= ","
                    msg &= room.UnitNumber
                End If
            Next

            If msg.Length > 0 Then
                System.Windows.Forms.MessageBox.Show("「階段無し」が選択された設計内容に、" & vbCrLf & _
                                                        "メゾネット住戸を割り当てることはできません。" & vbCrLf & vbCrLf & _
                                                        msg, System.Windows.Forms.Application.ProductName, _
                                                        System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                ' Setting Cancel stops the confirmation, so no maisonette unit is assigned to a
                ' design marked "no stairs".
                e.Cancel = True
            End If
        End If

    End Sub

#End Region

#Region "既定の設計内容の取得処理"
    ''' <summary>
    ''' 既定の設計内容の取得処理を行います。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreateDefaultSummary() As String

        Dim ret As String = ""
        Dim iRank As Integer = 0

        If Me._rankGroupCheckBox.CheckedItem IsNot Nothing Then
            iRank = CInt(Me._rankGroupCheckBox.CheckedItem.Tag)
        End If

        ' Rank 0 means no rank item is checked, so no rank text is added and the stair label below
        ' gets no leading separator.
        If iRank > 0 Then
            ret = "等級" & iRank.ToString
        End If

        If Me._notApplicableStairsCheckBox.Checked Then
            ret += (If(ret.Length > 0, Me._summarySeparator, "")) & "階段なし"
        Else
            Dim ex As Boolean = False
            ' Any one checked stair box is enough to add "階段あり". The outside-living-space riser
            ' box is in this list too, so it alone is enough. For example, rank 3 with slope
            ' checked gives "等級3", then the separator, then "階段あり".
            If Me._slopeCheckBox1.Checked Or Me._slopeCheckBox2.Checked Or Me._slopeCheckBox3.Checked Then
                ex = True
            ElseIf Me._riserCheckBox1.Checked Or Me._riserCheckBox2.Checked Or Me._riserCheckBox3.Checked Then
                ex = True
            ElseIf Me._formCheckBox1.Checked Or Me._formCheckBox2.Checked Or Me._formCheckBox3.Checked Then
                ex = True
            ElseIf Me._antiSlipCheckBox1.Checked Or Me._antiSlipCheckBox2.Checked Then
                ex = True
            ElseIf Me._nosingCheckBox1.Checked Or Me._nosingCheckBox2.Checked Then
                ex = True
            ElseIf Me._stairsWidthCheckBox.Checked Then
                ex = True
            End If

            If ex Then
                ret += (If(ret.Length > 0, Me._summarySeparator, "")) & "階段あり"
            End If
        End If
        ' With no rank and no stair box checked, the summary is an empty string.
        Return ret

    End Function
#End Region

    ''' <summary>
    ''' The temporary group is added to a new DocumentUnitOldPersonExclusive built over _document
    ''' rather than to the active document's groups.
    ''' </summary>
    Protected Overrides Function GetTemporaryGroup() As Belsara.DocumentObjects.Group
        '仮グループを作成する
        Dim doc As New DocumentUnitOldPersonExclusive(Me._document)
        Return doc.Groups.Add()
    End Function

    ''' <summary>
    ''' Every change of the rank selection calls ReflectionRank.
    ''' </summary>
    Private Sub _rankGroupCheckBox_CheckedChanged(sender As Object, e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _rankGroupCheckBox.CheckedChanged
        Me.ReflectionRank()
    End Sub

End Class
End Namespace
