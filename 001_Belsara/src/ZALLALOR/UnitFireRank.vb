' Provides the work page for the fire-resistance rank of the party walls and floors of dwelling
' units, each side holding a rank choice from 4 to 1 and a choice of fire-resistance time. The
' constructor builds the four choice groups, SetData copies values from the active
' DocumentUnitFireRank into them, and StorePage writes them back as string values keyed by
' DocumentUnitFireRankKeys. ReflectionRank runs whenever a rank or a not-applicable box changes
' and enables only the time item that matches the chosen rank, unchecking any other. Registration
' is blocked until each applicable side has both a rank and a time, and group confirmation is
' cancelled when the not-applicable boxes disagree with the selected rooms' unit info.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.UserControlObjects

Namespace ZALLALOR

    Public Class UnitFireRank

        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。

        End Sub

        ''' <summary>
        ''' Designer-free constructor used at run time; the document, display key and layout are set
        ''' up here before any control is filled, because InitializeUnitForm reads the note of the
        ''' display item chosen by _displayItemKey.
        ''' </summary>
        Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
            MyBase.New(root, containerKeyValue)

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            Me.ActiveUnitDocument = Me._root.ActiveDocument.UnitFireRank
            Me._displayItemKey = WorkPageKeys.住戸_火災_耐火等級
            Me.InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)
            Me.InitializeControlDesignSettings(Me)

            ' Each description control carries its item key in Tag and the panel its group key;
            ' the panel is what LoadDescription, SaveDescription, ConnectDescription and
            ' ReleaseDescription receive.
            Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
            Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
            Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
            Me._descriptionCheckBox3.Tag = DescriptionItemKeys.矩計図
            Me._descriptionCheckBox4.Tag = DescriptionItemKeys.認定書
            Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
            Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
            Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3

            ' 等級コントロールの設定
            With Me._wallRankGroupCheckBox
                ' Rank items are tagged with the Integer rank, and later code reads the rank back
                ' with CInt on CheckedItem.Tag, so the tags must stay Integers from 4 down to 1.
                .Exclusive = True
                .FixedColumnPitch = True
                Me._inputControls.Add(.AddItem("等級４", 4))
                Me._inputControls.Add(.AddItem("等級３", 3))
                Me._inputControls.Add(.AddItem("等級２", 2))
                Me._inputControls.Add(.AddItem("等級１", 1))
                ' The column limit equals the item count, four here.
                .MaxColumns = .Items.Count
                .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
                .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
                .Refresh()
            End With

            ' The slab rank group is built exactly like the wall rank group so both sides map
            ' ranks to the same Integer tags.
            With Me._slabRankGroupCheckBox
                .Exclusive = True
                .FixedColumnPitch = True
                Me._inputControls.Add(.AddItem("等級４", 4))
                Me._inputControls.Add(.AddItem("等級３", 3))
                Me._inputControls.Add(.AddItem("等級２", 2))
                Me._inputControls.Add(.AddItem("等級１", 1))
                .MaxColumns = .Items.Count
                .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
                .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
                .Refresh()
            End With
            ' Time items are tagged with the fixed-data item object itself rather than its key;
            ' SetData finds them by that object and StorePage, ReflectionRank and
            ' CreateDefaultSummary cast the Tag back to read its Key.
            With Me._wallGroupCheckBox
                .Exclusive = True
                For Each item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) In _
                        FixedDatas.UnitFireRankFireResistanceHourTypes
                    Me._inputControls.Add(.AddItem(item.Text, item))
                Next
                .Refresh()
            End With
            With Me._slabGroupCheckBox
                .Exclusive = True
                For Each item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) In _
                        FixedDatas.UnitFireRankFireResistanceHourTypes
                    Me._inputControls.Add(.AddItem(item.Text, item))
                Next
                .Refresh()
            End With

            ' Called once all items exist; with no rank checked yet, rank is 0 and every time item
            ' on both sides starts disabled.
            Me.ReflectionRank()

            root.SetHelpTopic(Me, HelpTopicIDs.耐火等級_界壁及び界床)
        End Sub

        ''' <summary>
        ''' The container form is looked up from the active document's dwelling-unit container so
        ''' this page can react to its BeforeMenuButtonClick event.
        ''' </summary>
        Private Sub UnitWorkPageFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me._containerForm = CType(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住戸).ContainerForm, DwellingUnitContainer)
            AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
        End Sub

        '表示用データをセットする
        Protected Sub SetData()
            ' Loads the document into the controls; nothing is done when there is no active group
            ' or document.
            If Me.ActiveGroup Is Nothing OrElse Me.ActiveUnitDocument Is Nothing Then Return
            Dim document As DocumentUnitFireRank = DirectCast(Me.ActiveUnitDocument, DocumentUnitFireRank)

            ' When the wall side is marked not applicable its rank and time controls are left as
            ' they are.
            Dim notApplicable As Boolean = document.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし)
            Me._notApplicableWallCheckBox.Checked = notApplicable
            If Not notApplicable Then
                Dim rank As Integer = document.GetIntValue(DocumentUnitFireRankKeys.界壁_等級)
                ' A stored rank of 0 or below, including a value that could not be read, selects
                ' nothing.
                If rank > 0 Then
                    Dim ctlRank As CheckBox = Me._wallRankGroupCheckBox.FindItemByTag(rank, True)
                    If ctlRank IsNot Nothing Then
                        ctlRank.Checked = True
                    End If
                End If
                For Each item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) In _
                        FixedDatas.UnitFireRankFireResistanceHourTypes
                    Dim ctl As CheckBox = Me._wallGroupCheckBox.FindItemByTag(item, False)
                    If ctl IsNot Nothing Then
                        Dim check As Boolean = False
                        ' The Boolean argument is True on the wall side and False on the slab
                        ' side, so the same time item maps to a different document key per side;
                        ' items mapping to None are skipped.
                        Dim key As DocumentUnitFireRankKeys = document.ConvertFromUnitFireRankFireResistanceHourTypesKey(item.Key, True)
                        If key <> DocumentUnitFireRankKeys.None Then
                            ' Boolean.TryParse leaves check False when the stored text is not a
                            ' Boolean, so an item never stored by StorePage loads unchecked.
                            Boolean.TryParse(document.GetValue(key), check)
                            ctl.Checked = check
                        End If
                    End If
                Next
            End If

            ' Same steps as the wall side, using the slab keys and False for the key conversion.
            notApplicable = document.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし)
            Me._notApplicableSlabCheckBox.Checked = notApplicable
            If Not notApplicable Then
                Dim rank As Integer = document.GetIntValue(DocumentUnitFireRankKeys.界床_等級)
                If rank > 0 Then
                    Dim ctlRank As CheckBox = Me._slabRankGroupCheckBox.FindItemByTag(rank, True)
                    If ctlRank IsNot Nothing Then
                        ctlRank.Checked = True
                    End If
                End If
                For Each item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) In _
                        FixedDatas.UnitFireRankFireResistanceHourTypes
                    Dim ctl As CheckBox = Me._slabGroupCheckBox.FindItemByTag(item, False)
                    If ctl IsNot Nothing Then
                        Dim check As Boolean = False
                        Dim key As DocumentUnitFireRankKeys = document.ConvertFromUnitFireRankFireResistanceHourTypesKey(item.Key, False)
                        If key <> DocumentUnitFireRankKeys.None Then
                            Boolean.TryParse(document.GetValue(key), check)
                            ctl.Checked = check
                        End If
                    End If
                Next
            End If

            Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

        End Sub

        ''' <summary>
        ''' The base refresh runs first, then the document values are loaded, and only afterwards
        ''' are the description controls connected.
        ''' </summary>
        Public Overrides Sub RefreshPage()
            MyBase.RefreshPage()

            SetData()

            Me.ConnectDescription(Me._descriptionPanel)
        End Sub

        ''' <summary>
        ''' Description controls are released before their contents are saved into the active
        ''' document.
        ''' </summary>
        Public Overrides Sub WorkPageClosing()
            MyBase.WorkPageClosing()

            Me.ReleaseDescription(Me._descriptionPanel)

            Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
        End Sub

        Public Overrides Sub StorePage()
            ' A cancelled store returns before even the base StorePage runs.
            If Me.CancelStorePage = True Then Return
            MyBase.StorePage()
            ' A store needs a destination group to write into; without it only the base store has
            ' taken place.
            If Me.ActiveUnitDocument Is Nothing OrElse Me.ActiveUnitDocument.DestGroup Is Nothing Then Return
            Dim document As DocumentUnitFireRank = DirectCast(Me.ActiveUnitDocument, DocumentUnitFireRank)
            '格納処理を記述する
            document.DestGroup.DataDictionary.Clear()

            ' The destination dictionary was just cleared, so only what is written below survives;
            ' a not-applicable side stores only its flag, and an applicable side stores its rank
            ' if one is checked and a True value for each checked time item, leaving unchecked
            ' items absent.
            If Me._notApplicableWallCheckBox.Checked Then
                'なし
                document.SetValue(DocumentUnitFireRankKeys.界壁_該当なし, Boolean.TrueString)
            Else
                'あり

                '等級
                If Me._wallRankGroupCheckBox.CheckedItem IsNot Nothing Then
                    ' The rank tag is stored as its decimal text, for example rank 3 becomes "3",
                    ' which GetIntValue reads back in SetData.
                    document.SetValue(DocumentUnitFireRankKeys.界壁_等級, CInt(Me._wallRankGroupCheckBox.CheckedItem.Tag).ToString)
                End If

                For Each ctl As CheckBox In Me._wallGroupCheckBox.Items
                    If ctl.Checked Then
                        Dim item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) = _
                                DirectCast(ctl.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys))
                        ' True selects the wall keys, matching the conversion in SetData.
                        Dim key As DocumentUnitFireRankKeys = document.ConvertFromUnitFireRankFireResistanceHourTypesKey(item.Key, True)
                        If key <> DocumentUnitFireRankKeys.None Then
                            document.SetValue(key, ctl.Checked.ToString)
                        End If
                    End If
                Next
            End If

            ' Same storing rule for the slab side, converting keys with False.
            If Me._notApplicableSlabCheckBox.Checked Then
                'なし
                document.SetValue(DocumentUnitFireRankKeys.界床_該当なし, Boolean.TrueString)
            Else
                'あり

                '等級
                If Me._slabRankGroupCheckBox.CheckedItem IsNot Nothing Then
                    document.SetValue(DocumentUnitFireRankKeys.界床_等級, CInt(Me._slabRankGroupCheckBox.CheckedItem.Tag).ToString)
                End If

                For Each ctl As CheckBox In Me._slabGroupCheckBox.Items
                    If ctl.Checked Then
                        Dim item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) = _
                                DirectCast(ctl.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys))
                        Dim key As DocumentUnitFireRankKeys = document.ConvertFromUnitFireRankFireResistanceHourTypesKey(item.Key, False)
                        If key <> DocumentUnitFireRankKeys.None Then
                            document.SetValue(key, ctl.Checked.ToString)
                        End If
                    End If
                Next
            End If

            Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
        End Sub

        ''' <summary>
        ''' Validates before registering: per applicable side, the rank is checked first and then
        ''' the time, and the wall side is checked before the slab side, so at most one warning
        ''' appears per click and the base registration is skipped.
        ''' </summary>
        Protected Overrides Sub RegistButtonClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)

            '未入力チェック
            If Not Me._notApplicableWallCheckBox.Checked Then
                Dim wallMessage As String = ""
                If Me._wallRankGroupCheckBox.CheckedItem Is Nothing Then
                    wallMessage = "界壁の等級を選択してください。"
                ElseIf Me._wallGroupCheckBox.CheckedItem Is Nothing Then
                    wallMessage = "界壁の耐火時間を選択してください。"
                End If
                ' An empty message means this side passed both checks.
                If wallMessage.Length > 0 Then
                    MessageBox.Show(wallMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If

            If Not Me._notApplicableSlabCheckBox.Checked Then
                Dim slabMessage As String = ""
                If Me._slabRankGroupCheckBox.CheckedItem Is Nothing Then
                    slabMessage = "界床の等級を選択してください。"
                ElseIf Me._slabGroupCheckBox.CheckedItem Is Nothing Then
                    slabMessage = "界床の耐火時間を選択してください。"
                End If
                If slabMessage.Length > 0 Then
                    MessageBox.Show(slabMessage, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            End If

            ' Registration reaches the base class only after both sides passed.
            MyBase.RegistButtonClickEvent(sender, e)
        End Sub

        ''' <summary>
        ''' The base handler runs first; afterwards each selected valid unit is compared with the
        ''' page's not-applicable boxes and the confirmation is cancelled on any mismatch.
        ''' </summary>
        Protected Overrides Sub OnGroupConfirmDialog_OKButtonClicked(ByVal e As GroupConfirmDialog_OkButtonClickEventArgs)
            MyBase.OnGroupConfirmDialog_OKButtonClicked(e)

            ' Only valid units from the dialog's selected items take part in the comparison.
            Dim rooms As DiagramRoom() = Me._root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits(e.DDE.SelectedItems)

            '界壁・界床の有無のチェック

            Dim slobCheck As Boolean
            Dim unitNo As String = ""
            Dim wallCheck As Boolean = False
            slobCheck = False
            Dim tempCheckDisp As Boolean
            ' tempCheckDisp is reset per room so a unit that mismatches on both wall and floor is
            ' listed once.
            For Each room As DiagramRoom In rooms
                tempCheckDisp = False

                'チェック・エラーメッセージに追加する
                If room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) <> Me._notApplicableWallCheckBox.Checked Then
                    wallCheck = True
                    tempCheckDisp = True
                End If
                If room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階) <> Me._notApplicableSlabCheckBox.Checked Then
                    slobCheck = True
                    tempCheckDisp = True
                End If

                ' Unit numbers are joined with commas, for example units 101 and 203 give
                ' "101,203".
                If tempCheckDisp Then
                    If unitNo.Length > 0 Then
                        unitNo &= ","
                    End If
                    unitNo &= room.UnitNumber
                End If
            Next

            ' The boundary name is "界壁", "界床", or "界壁および界床" when both sides mismatched.
            If wallCheck Or slobCheck Then
                Dim strBoundaryType As String = ""

                If wallCheck Then
                    strBoundaryType = "界壁"
                End If

                If slobCheck Then
                    If wallCheck Then strBoundaryType &= "および"

                    strBoundaryType &= "界床"
                End If

                MessageBox.Show("選択住戸の" & strBoundaryType & "の有無が住戸構成図と一致していません。" & vbCrLf & vbCrLf & unitNo, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Cancelling keeps the dialog result from being applied.
                e.Cancel = True
            End If
        End Sub

        ''' <summary>
        ''' Builds the summary text from the current controls rather than the stored document,
        ''' joining parts with _summarySeparator.
        ''' </summary>
        Protected Overrides Function CreateDefaultSummary() As String
            Dim strRetValue As String = ""
            Dim rank As Integer = 0

            If Not Me._notApplicableWallCheckBox.Checked Then
                If Not Me._wallRankGroupCheckBox.CheckedItem Is Nothing Then
                    rank = CInt(Me._wallRankGroupCheckBox.CheckedItem.Tag)
                End If
            End If
            If Not Me._notApplicableSlabCheckBox.Checked Then
                If Not Me._slabRankGroupCheckBox.CheckedItem Is Nothing Then
                    Dim ranknum As Integer = CInt(Me._slabRankGroupCheckBox.CheckedItem.Tag)
                    ' The lower of the two ranks is reported; for wall rank 3 and slab rank 2,
                    ' rank becomes 2 and the text starts with "等級2"; if only one side has a rank,
                    ' that rank is used.
                    If rank = 0 Or ranknum < rank Then
                        rank = ranknum
                    End If
                End If
            End If
            ' With no rank on either side the summary starts with the next part and no leading
            ' separator.
            If rank > 0 Then
                strRetValue = "等級" & rank.ToString
            End If

            ' A not-applicable wall adds its own text instead of a time; for example rank 2, wall
            ' 45 minutes and slab 20 minutes give "等級2", "界壁45分" and "界床20分" joined by the
            ' separator.
            If Me._notApplicableWallCheckBox.Checked Then
                If strRetValue.Length > 0 Then strRetValue &= Me._summarySeparator
                strRetValue &= "界壁該当なし"
            ElseIf Me._wallGroupCheckBox.CheckedItem IsNot Nothing Then
                Dim item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) = _
                DirectCast(Me._wallGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys))

                If strRetValue.Length > 0 Then strRetValue &= Me._summarySeparator
                ' A key outside these four cases adds nothing after the separator.
                Select Case item.Key
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上
                        strRetValue &= "界壁60分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上
                        strRetValue &= "界壁45分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上
                        strRetValue &= "界壁20分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他
                        strRetValue &= "界壁その他"
                End Select
            End If
            ' The slab part follows the same rules as the wall part.
            If Me._notApplicableSlabCheckBox.Checked Then
                If strRetValue.Length > 0 Then strRetValue &= Me._summarySeparator
                strRetValue &= "界床該当なし"
            ElseIf Me._slabGroupCheckBox.CheckedItem IsNot Nothing Then
                Dim item As DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys) = _
                DirectCast(Me._slabGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys))

                If strRetValue.Length > 0 Then strRetValue &= Me._summarySeparator
                Select Case item.Key
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上
                        strRetValue &= "界床60分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上
                        strRetValue &= "界床45分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上
                        strRetValue &= "界床20分"
                    Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他
                        strRetValue &= "界床その他"
                End Select
            End If
            Return strRetValue
        End Function

        ''' <summary>
        ''' Returns a newly added group in a fresh DocumentUnitFireRank built over the page's
        ''' document.
        ''' </summary>
        Protected Overrides Function GetTemporaryGroup() As Group
            Dim document As New DocumentUnitFireRank(Me._document)
            Return document.Groups.Add()
        End Function

        ''' <summary>
        ''' Shared by both not-applicable boxes; a checked box disables its side's rank and time
        ''' groups, and the sender decides which side.
        ''' </summary>
        Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableWallCheckBox.CheckedChanged, _notApplicableSlabCheckBox.CheckedChanged
            Dim enabled As Boolean = Not DirectCast(sender, CheckBox).Checked
            If sender Is Me._notApplicableWallCheckBox Then
                Me._wallRankGroupCheckBox.Enabled = enabled
                Me._wallGroupCheckBox.Enabled = enabled
            Else
                Me._slabRankGroupCheckBox.Enabled = enabled
                Me._slabGroupCheckBox.Enabled = enabled
            End If
            ' Time items are re-evaluated against the ranks after the groups change state.
            Me.ReflectionRank()
        End Sub

        Private Sub _rankGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxCheckedChangedEventArgs) Handles _wallRankGroupCheckBox.CheckedChanged, _slabRankGroupCheckBox.CheckedChanged
            Me.ReflectionRank()
        End Sub

        ''' <summary>
        ''' Keeps each side's time items consistent with its rank: rank 4 enables only the 60-minute
        ''' item, 3 the 45-minute item, 2 the 20-minute item and 1 the other item, while rank 0
        ''' disables all four.
        ''' </summary>
        Private Sub ReflectionRank()
            ' Skipped while the page is being reset, so items keep whatever state the reset gives
            ' them.
            If Me.PageResetting Then Return
            Dim rank As Integer = 0
            If Me._wallRankGroupCheckBox.CheckedItem IsNot Nothing Then
                rank = CInt(Me._wallRankGroupCheckBox.CheckedItem.Tag)
            End If

            With Me._wallGroupCheckBox
                For Each item As CheckBox In .Items
                    ' Every time item's Tag must be the fixed-data item object set in the
                    ' constructor, or this cast fails.
                    Select Case DirectCast(item.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys)).Key
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上
                            item.Enabled = rank = 4
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上
                            item.Enabled = rank = 3
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上
                            item.Enabled = rank = 2
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他
                            item.Enabled = rank = 1
                    End Select
                    ' An item that is now disabled is unchecked so a time that does not match the
                    ' rank is never stored; for example changing the rank from 4 to 3 unchecks the
                    ' 60-minute item.
                    If item.Checked And (Not item.Enabled) Then item.Checked = False
                Next
                .Refresh()
            End With

            ' rank is reset so the slab side uses only its own rank and never the wall's.
            rank = 0
            If Me._slabRankGroupCheckBox.CheckedItem IsNot Nothing Then
                rank = CInt(Me._slabRankGroupCheckBox.CheckedItem.Tag)
            End If

            ' Same enabling rule for the slab time items.
            With Me._slabGroupCheckBox
                For Each item As CheckBox In .Items
                    Select Case DirectCast(item.Tag, DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypes, Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys)).Key
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上
                            item.Enabled = rank = 4
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上
                            item.Enabled = rank = 3
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上
                            item.Enabled = rank = 2
                        Case UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他
                            item.Enabled = rank = 1
                    End Select
                    If item.Checked And (Not item.Enabled) Then item.Checked = False
                Next
                .Refresh()
            End With
        End Sub

    End Class

End Namespace
