' Builds and drives the housing-unit work page for the elderly-consideration items: the
' constructor lays out the panel, binds the active document's UnitOldPersonExclusive data, tags
' the description controls, builds a five-level exclusive rank selector, labels and tags the stair
' checkboxes from fixed-data tables, and groups paired checkboxes into CheckGroupManager instances
' before calling ReflectionRank. RefreshPage calls the base refresh, then SetData, which reads
' each document value and checks the box whose integer Tag matches it, then ConnectDescription.
' WorkPageClosing calls ReleaseDescription and then SaveDescription on the same description panel.
' ResetPage calls the base reset and then re-applies ReflectionRank, as the constructor does at
' its end.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.DocumentUnitOldPersonExclusive
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class UnitOldPersonExclusive
    Inherits ZALLALOR.UnitWorkPageFormBase

    ''' <summary>
    ''' Each control used below must exist before it is configured, so InitializeComponent runs
    ''' first. The rank group, the checkbox tags and the managers must all be set up before
    ''' ReflectionRank is called at the end.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' The base constructor receives root and the container key before any of this form's
        ' setup. Later code uses Me._root rather than the parameter, except for the final
        ' SetHelpTopic call.
        MyBase.New(root, containerKeyValue)

        '''''''''''''''''''''''''''''''''''''''''''''
        'InitializeComponent
        '''''''''''''''''''''''''''''''''''''''''''''
        InitializeComponent()

        '''''''''''''''''''''''''''''''''''''''''
        '作業項目パネルの設定
        '''''''''''''''''''''''''''''''''''''''''
        'パネルサイズ設定
        Me._workAreaPanel.Height = _
        Me._blockRoomDimensionPanel.Top + _
        Me._blockRoomDimensionPanel.Height + _
        ZALLALORConstants.ControlMargin

        'ドキュメントの設定
        Me.ActiveUnitDocument = Me._root.ActiveDocument.UnitOldPersonExclusive

        'フォームに画面表示目的コード、名称を設定
        Me._displayItemKey = WorkPageKeys.住戸_高齢者_専用
        ' The display note is looked up by _displayItemKey, so that key has to be assigned before
        ' this call.
        Me.InitializeUnitForm( _
        Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)

        'コントロールの初期設定
        Me.InitializeControlDesignSettings(Me)

        '別紙説明事項
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        ' Each description control gets a DescriptionItemKeys value in its Tag, and the panel gets
        ' a group key. LoadDescription, ConnectDescription, ReleaseDescription and SaveDescription
        ' are all given this panel.
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = DescriptionItemKeys.矩計図
        Me._descriptionCheckBox4.Tag = DescriptionItemKeys.手摺詳細図
        Me._descriptionCheckBox5.Tag = DescriptionItemKeys.UB詳細図
        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3


        '-------------------------------------------------------------
        'グループチェックの設定
        '-------------------------------------------------------------
        With Me._rankGroupCheckBox
            ' Exclusive is set to True before items are added, so the five rank boxes act as a
            ' single choice.
            .Exclusive = True
            .FixedColumnPitch = True
            ' The second argument becomes the item's tag. SetData later finds the box through
            ' FindItemByTag(rank, True), so a stored rank of 4 selects the "等級４" item.
            Me._inputControls.Add(.AddItem("等級５", 5))
            Me._inputControls.Add(.AddItem("等級４", 4))
            Me._inputControls.Add(.AddItem("等級３", 3))
            Me._inputControls.Add(.AddItem("等級２", 2))
            Me._inputControls.Add(.AddItem("等級１", 1))
            ' MaxColumns comes from the item count (5 here), so adding or removing a rank item
            ' changes the column limit automatically.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            ' Refresh is called after the layout properties are set.
            .Refresh()
        End With

        'コントロール初期化
        Me._formCheckBox1.Text = Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.通路等への食い込み及び突出回り階段等の設置無し).Text

        ' The Tag holds the fixed-data Key converted to Integer. SetData compares CInt(Tag) with
        ' the stored integer, so Text and Tag for one box must both come from the same table
        ' entry.
        Me._formCheckBox1.Tag = CInt(Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.通路等への食い込み及び突出回り階段等の設置無し).Key)

        Me._formCheckBox2.Text = Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.ホームエレベーター設置).Text

        Me._formCheckBox2.Tag = CInt(Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.ホームエレベーター設置).Key)

        ' _formCheckBox3 gets its text and tag here but is not added to any CheckGroupManager
        ' below. In SetData it is checked only when the rank is 4.
        Me._formCheckBox3.Text = Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.日常生活空間外の階段).Text

        Me._formCheckBox3.Tag = CInt(Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsFormTypes(UnitOPEStairsFormTypeKeys.日常生活空間外の階段).Key)

        ' The anti-slip boxes read from a different fixed-data table than the form boxes, even
        ' though both tables have a ホームエレベーター設置 key.
        Me._antiSlipCheckBox1.Text = Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsAntiSlipTypes(UnitOPEStairsAntiSlipTypeKeys.滑り止めなし滑り止めが踏面と同一面).Text

        Me._antiSlipCheckBox1.Tag = CInt(Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsAntiSlipTypes(UnitOPEStairsAntiSlipTypeKeys.滑り止めなし滑り止めが踏面と同一面).Key)

        Me._antiSlipCheckBox2.Text = Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsAntiSlipTypes(UnitOPEStairsAntiSlipTypeKeys.ホームエレベーター設置).Text

        Me._antiSlipCheckBox2.Tag = CInt(Belsara.FixedDataObjects.FixedDatas. _
               UnitOPEStairsAntiSlipTypes(UnitOPEStairsAntiSlipTypeKeys.ホームエレベーター設置).Key)


        '-------------------------------------------------------------
        '等級により選択可能項目を管理
        '-------------------------------------------------------------
        Me._checkManagers = New List(Of CheckGroupManager)

        ' One variable is reused. Each New CheckGroupManager replaces the reference after the
        ' previous manager has been stored in _checkManagers.
        Dim manager As CheckGroupManager

        ' Six managers are built, and each holds exactly two checkboxes. The third slope, riser
        ' and form boxes, and all single boxes, stay outside every manager.
        manager = New CheckGroupManager
        manager.AddItem(Me._roomArrangementCheckBox1)
        manager.AddItem(Me._roomArrangementCheckBox2)
        Me._checkManagers.Add(manager)

        manager = New CheckGroupManager
        manager.AddItem(Me._slopeCheckBox1)
        manager.AddItem(Me._slopeCheckBox2)
        Me._checkManagers.Add(manager)

        manager = New CheckGroupManager
        manager.AddItem(Me._riserCheckBox1)
        manager.AddItem(Me._riserCheckBox2)
        Me._checkManagers.Add(manager)

        manager = New CheckGroupManager
        manager.AddItem(Me._formCheckBox1)
        manager.AddItem(Me._formCheckBox2)
        Me._checkManagers.Add(manager)

        manager = New CheckGroupManager
        manager.AddItem(Me._antiSlipCheckBox1)
        manager.AddItem(Me._antiSlipCheckBox2)
        Me._checkManagers.Add(manager)

        manager = New CheckGroupManager
        manager.AddItem(Me._nosingCheckBox1)
        manager.AddItem(Me._nosingCheckBox2)
        Me._checkManagers.Add(manager)


        '等級表示反映
        Me.ReflectionRank()

        'ヘルプトピックの設定
        root.SetHelpTopic(Me, HelpTopicIDs.高齢者等への配慮_専用部分)

    End Sub

#Region "フォーム状態クリア"
    ''' <summary>
    ''' フォーム状態クリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ResetPage()

        ' The base reset runs first. Rank display is then re-applied, with the same call the
        ' constructor ends with.
        MyBase.ResetPage()

        '等級表示反映
        Me.ReflectionRank()

    End Sub
#End Region

#Region "フォームデータ設定"
    ''' <summary>
    ''' フォームデータ設定
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub SetData()

        ' One variable is reused for every integer lookup. Each section overwrites it before
        ' comparing.
        Dim itemKey As Integer

        'グループまたはドキュメントが無い場合終了
        If Me.ActiveGroup Is Nothing OrElse Me.ActiveUnitDocument Is Nothing Then Exit Sub

        ' The property is copied into a typed local, so every lookup below goes through the
        ' DocumentUnitOldPersonExclusive accessors.
        Dim document As Belsara.DocumentObjects.DocumentUnitOldPersonExclusive = Me.ActiveUnitDocument

        '-------------------------------------------------------------
        '等級を反映
        '-------------------------------------------------------------
        Dim rank As Integer = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)
        ' A rank of 0 or less selects no rank box. A positive rank with no matching tag, for
        ' example 6, also leaves every rank box unchanged.
        If rank > 0 Then
            '等級チェックコントロール検索・反映
            Dim rankCheckBox As CheckBox = Me._rankGroupCheckBox.FindItemByTag(rank, True)
            ' FindItemByTag may return Nothing, so the result is checked before Checked is set.
            If Not rankCheckBox Is Nothing Then '正常に検索できた場合

                rankCheckBox.Checked = True

            End If
        End If

        '-------------------------------------------------------------
        '部屋の配置等
        '-------------------------------------------------------------
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の配置等)
        ' This method only ever sets Checked to True and never clears a box. Any box whose tag
        ' does not match keeps the state it had before SetData ran. With ElseIf, only the first of
        ' two boxes with equal tags would be checked.
        If CInt(Me._roomArrangementCheckBox1.Tag) = itemKey Then
            Me._roomArrangementCheckBox1.Checked = True
        ElseIf CInt(Me._roomArrangementCheckBox2.Tag) = itemKey Then
            Me._roomArrangementCheckBox2.Checked = True
        End If

        '-------------------------------------------------------------
        '日常生活空間
        '-------------------------------------------------------------
        '段差_日常生活空間内
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内)
        ' CInt of a Tag that is Nothing gives 0, so an untagged box matches a stored value of 0.
        If CInt(Me._lifeSpaceCheckBox1.Tag) = itemKey Then
            Me._lifeSpaceCheckBox1.Checked = True
        End If

        '段差_日常生活空間内2
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間内2)
        If CInt(Me._lifeSpaceCheckBox2.Tag) = itemKey Then
            Me._lifeSpaceCheckBox2.Checked = True
        End If

        '段差_日常生活空間外
        If document.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.段差_日常生活空間外) Then
            Me._outOfLifespaceCheckBox.Checked = True
        End If

        ' When the document says there are no stairs, every stair subsection below (slope, riser,
        ' form, anti-slip, nosing, width) is skipped. Only _notApplicableStairsCheckBox is
        ' checked.
        If document.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し) Then
            Me._notApplicableStairsCheckBox.Checked = True
        Else

            '-------------------------------------------------------------
            '勾配等
            '-------------------------------------------------------------
            itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等)

            If CInt(Me._slopeCheckBox1.Tag) = itemKey Then
                Me._slopeCheckBox1.Checked = True
            ElseIf CInt(Me._slopeCheckBox2.Tag) = itemKey Then
                Me._slopeCheckBox2.Checked = True
            End If

            ' The boolean flags use GetBoolValue and are independent of the paired integer choice
            ' above. So box 3 can be checked together with box 1 or box 2.
            If document.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_勾配等_日常生活空間外) Then
                Me._slopeCheckBox3.Checked = True
            End If

            '-------------------------------------------------------------
            '蹴込み
            '-------------------------------------------------------------
            itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み)

            If CInt(Me._riserCheckBox1.Tag) = itemKey Then
                Me._riserCheckBox1.Checked = True
            ElseIf CInt(Me._riserCheckBox2.Tag) = itemKey Then
                Me._riserCheckBox2.Checked = True
            End If

            If document.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_蹴込み_日常生活空間外) Then
                Me._riserCheckBox3.Checked = True
            End If
            ' 形式等 設定
            itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等)
            ' Matching against the form boxes' Tags means the stored value must equal one of the
            ' fixed-data Keys assigned in the constructor. Any other value checks neither box.
            If CInt(Me._formCheckBox1.Tag) = itemKey Then
                Me._formCheckBox1.Checked = True
            ElseIf CInt(Me._formCheckBox2.Tag) = itemKey Then
                Me._formCheckBox2.Checked = True
            End If

            '　等級表示＝“４“
            If (rank = 4) And document.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_形式等_日常生活空間外) Then
                ' Because the condition uses And rather than AndAlso, GetBoolValue is called even
                ' when rank is not 4. Only rank 4 together with a True flag checks this box.
                Me._formCheckBox3.Checked = True
            End If

            '-------------------------------------------------------------
            '滑り防止
            '-------------------------------------------------------------
            itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_滑り防止)

            ' The anti-slip tags come from UnitOPEStairsAntiSlipTypes, so the stored 階段_滑り防止 value
            ' is read in that table's key space.
            If CInt(Me._antiSlipCheckBox1.Tag) = itemKey Then
                Me._antiSlipCheckBox1.Checked = True
            ElseIf CInt(Me._antiSlipCheckBox2.Tag) = itemKey Then
                Me._antiSlipCheckBox2.Checked = True
            End If

            '-------------------------------------------------------------
            '段鼻
            '-------------------------------------------------------------
            itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.階段_段鼻)

            If CInt(Me._nosingCheckBox1.Tag) = itemKey Then
                Me._nosingCheckBox1.Checked = True
            ElseIf CInt(Me._nosingCheckBox2.Tag) = itemKey Then
                Me._nosingCheckBox2.Checked = True
            End If

            '-------------------------------------------------------------
            '階段の幅員等
            '-------------------------------------------------------------
            If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等) Then
                Me._stairsWidthCheckBox.Checked = True
            End If
        End If

        '-------------------------------------------------------------
        '手摺設置
        '-------------------------------------------------------------
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.手摺_手摺の設置)
        ' Single-box items check the box only on an exact tag match. Any other stored value leaves
        ' the box as it was.
        If CInt(Me._handrailSetupCheckBox.Tag) = itemKey Then
            Me._handrailSetupCheckBox.Checked = True
        End If

        ' The two handrail flags are read independently of each other and of the 手摺の設置 match
        ' above.
        If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.手摺_転落防止手摺の設置) Then
            Me._antiFallHandrailCheckBox.Checked = True
        End If
        If document.GetBoolValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー) Then
            Me._balconyHandrailCheckBox.Checked = True
        End If
        '-------------------------------------------------------------
        '通路の幅員
        '-------------------------------------------------------------
        '通路の幅員
        itemKey = document.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.通路の幅員_通路の幅員)
        If CInt(Me._passageWidthCheckBox.Tag) = itemKey Then
            Me._passageWidthCheckBox.Checked = True
        End If

        '出入口の幅員
        itemKey = document.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員)
        ' The three doorway-width entries use three separate document keys, and each is compared
        ' only with its own checkbox.
        If CInt(Me._doorwayWidthCheckBox1.Tag) = itemKey Then
            Me._doorwayWidthCheckBox1.Checked = True
        End If

        '出入口の幅員2
        itemKey = document.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員2)
        If CInt(Me._doorwayWidthCheckBox2.Tag) = itemKey Then
            Me._doorwayWidthCheckBox2.Checked = True
        End If

        '出入口の幅員3
        itemKey = document.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.通路の幅員_出入口の幅員3)
        If CInt(Me._doorwayWidthCheckBox3.Tag) = itemKey Then
            Me._doorwayWidthCheckBox3.Checked = True
        End If

        '-------------------------------------------------------------
        '部屋の寸法
        '-------------------------------------------------------------
        '浴室
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_浴室)
        If CInt(Me._bathroomDimensionCheckBox.Tag) = itemKey Then
            Me._bathroomDimensionCheckBox.Checked = True
        End If

        '便所
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所)
        ' The two toilet entries read different keys. Either box, both, or neither can end up
        ' checked.
        If CInt(Me._toiletDimensionCheckBox1.Tag) = itemKey Then
            Me._toiletDimensionCheckBox1.Checked = True
        End If

        '便所
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_便所_腰掛け式便器)
        If CInt(Me._toiletDimensionCheckBox2.Tag) = itemKey Then
            Me._toiletDimensionCheckBox2.Checked = True
        End If

        '特定寝室面積
        itemKey = document.GetIntValue(DocumentUnitOldPersonExclusiveKeys.部屋の寸法_特定寝室面積)
        If CInt(Me._specialBedroomAreaCheckBox.Tag) = itemKey Then
            Me._specialBedroomAreaCheckBox.Checked = True
        End If

        'ドキュメントを設定・表示
        Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

        ' Setting the local to Nothing affects only this reference. ActiveUnitDocument still holds
        ' the document.
        document = Nothing

    End Sub
#End Region

#Region "最新の情報に更新"
    ''' <summary>
    ''' 最新の情報に更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshPage()
        ' The base refresh runs before the form is filled from the document.
        MyBase.RefreshPage()

        ' SetData returns early when ActiveGroup or ActiveUnitDocument is Nothing.
        ' ConnectDescription still runs afterwards in that case.
        Me.SetData()

        ' ConnectDescription runs after SetData, so it follows the LoadDescription call made at
        ' the end of SetData.
        Me.ConnectDescription(Me._descriptionPanel)
    End Sub
#End Region

#Region "チェック"
    ''' <summary>
    ''' The base closing logic runs first. The description panel is then released and saved to the
    ''' active document, in that order.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()

        MyBase.WorkPageClosing()

        Me.ReleaseDescription(Me._descriptionPanel)
        ' SaveDescription writes to ActiveUnitDocument and uses the same panel that
        ' LoadDescription read into.
        Me.SaveDescription(Me._descriptionPanel, Me.ActiveUnitDocument)

    End Sub
#End Region

End Class
End Namespace
