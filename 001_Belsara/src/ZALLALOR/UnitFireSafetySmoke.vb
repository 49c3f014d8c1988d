' Provides the work page for the smoke-control type of a unit under fire safety, moving choices
' between a checkbox group and a DocumentUnitFireSafetySmoke. The constructor builds one checkbox
' per fixed smoke type and tags each with its fixed item, so SetData and StorePage can map
' checkboxes to document keys through ConvertFromUnitFireSafetySmokeTypesKey. RefreshPage loads
' the document into the controls, and StorePage rebuilds the stored data from them. The
' not-applicable checkbox takes precedence over the group: it disables the group, and when saving
' it replaces any selected types. Description controls are loaded, connected, released and saved
' through the base helpers.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections


Namespace ZALLALOR
Public Class UnitFireSafetySmoke
    Inherits UnitWorkPageFormBase


#Region " Constractor "

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)

        InitializeComponent()
        Me.ActiveUnitDocument = _root.ActiveDocument.UnitFireSafetySmoke
        Me._displayItemKey = WorkPageKeys.住戸_火災_排煙形式
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)

        Me.InitializeControlDesignSettings(Me)


        With Me._smokeGroupCheckBox
            .Exclusive = True
            ' Each checkbox's Tag holds the whole fixed item, and later code casts it back to read
            ' its Key. Every checkbox is also registered in _inputControls for the base form.
            For Each item In DirectCast(FixedDatas.UnitFireSafetySmokeTypes, IEnumerable(Of DataFixedKeyObjectItem(Of UnitFireSafetySmokeTypes, UnitFireSafetySmokeTypeKeys)))
                _inputControls.Add(.AddItem(item.Text, item))
            Next
            .Refresh()
        End With

        ' These tags identify which description group and item each control is bound to when the
        ' base helpers load and save the descriptions.
        Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図

        Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        root.SetHelpTopic(Me, HelpTopicIDs.避難安全対策_他住戸等火災時_排煙形式)
    End Sub

#End Region '   コンストラクタ

    Protected Sub SetData()
        ' With no active group or document there is nothing to show, so the controls keep their
        ' current state.
        If ActiveGroup Is Nothing OrElse ActiveUnitDocument Is Nothing Then
            Return
        End If
        Dim doc As DocumentUnitFireSafetySmoke = DirectCast(ActiveUnitDocument, DocumentUnitFireSafetySmoke)

        Dim notApplicable As Boolean = doc.GetBoolValue(DocumentUnitFireSafetySmokeKeys.該当なし)
        Me._notApplicableCheckBox.Checked = notApplicable

        For Each item In FixedDatas.UnitFireSafetySmokeTypes

            ' A fixed type with no matching checkbox is skipped.
            Dim smokeType As CheckBox = Me._smokeGroupCheckBox.FindItemByTag(item, False)

            If smokeType IsNot Nothing Then

                Dim smoke As DocumentUnitFireSafetySmokeKeys

                Dim notConv As Boolean = False
                smoke = doc.ConvertFromUnitFireSafetySmokeTypesKey(item.Key)

                ' A type whose key converts to None has no stored flag and is never checked from
                ' data.
                If smoke <> DocumentUnitFireSafetySmokeKeys.None Then
                    If doc.GetBoolValue(smoke) Then
                        smokeType.Checked = True
                    End If
                End If
            End If

        Next

        LoadDescription(Me._descriptionPanel, ActiveUnitDocument)
    End Sub

    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        ' Controls are filled before ConnectDescription runs.
        SetData()

        ConnectDescription(Me._descriptionPanel)

    End Sub

    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' The description panel is released before its contents are written back to the document.
        ReleaseDescription(Me._descriptionPanel)
        SaveDescription(Me._descriptionPanel, ActiveUnitDocument)

    End Sub

    Public Overrides Sub StorePage()
        ' When CancelStorePage is set, neither the base class nor this page writes anything.
        If CancelStorePage Then Return
        MyBase.StorePage()

        If ActiveUnitDocument Is Nothing OrElse ActiveUnitDocument.DestGroup Is Nothing Then
            Return
        End If

        Dim doc As DocumentUnitFireSafetySmoke = DirectCast(ActiveUnitDocument, DocumentUnitFireSafetySmoke)
        ' The dictionary is cleared first, so a type that was unchecked since the last store does
        ' not keep its old flag. Only the current selections are written back as "True" strings.
        doc.DestGroup.DataDictionary.Clear()

        If _notApplicableCheckBox.Checked = True Then
            ' When not applicable is checked, no smoke type is stored, even if checkboxes in the
            ' group are still ticked.
            doc.SetValue(DocumentUnitFireSafetySmokeKeys.該当なし, CStr(True))
        Else

            For Each chb As CheckBox In Me._smokeGroupCheckBox.Items
                If chb.Checked Then
                    Dim Unitsmoke As DataFixedKeyObjectItem(Of UnitFireSafetySmokeTypes, UnitFireSafetySmokeTypeKeys) = chb.Tag
                    Dim smoke As DocumentUnitFireSafetySmokeKeys = doc.ConvertFromUnitFireSafetySmokeTypesKey(Unitsmoke.Key)
                    If smoke <> DocumentUnitFireSafetySmokeKeys.None Then
                        doc.SetValue(smoke, CStr(True))
                    End If

                End If
            Next

        End If
        SaveDescription(Me._descriptionPanel, ActiveUnitDocument)
    End Sub

    Protected Overrides Function CreateDefaultSummary() As String
        Dim smokeType As String = ""


        If Me._notApplicableCheckBox.Checked = True Then
            smokeType = "該当なし"
        Else
            ' With nothing checked, the summary is an empty string. Only CheckedItem is read, so
            ' for example a checked 機械排煙_加圧式 yields "加圧排煙".
            If Me._smokeGroupCheckBox.CheckedItem() Is Nothing = False Then
                Dim Unitsmoke As DataFixedKeyObjectItem(Of UnitFireSafetySmokeTypes, UnitFireSafetySmokeTypeKeys) = Me._smokeGroupCheckBox.CheckedItem().Tag

                Select Case Unitsmoke.Key
                    Case UnitFireSafetySmokeTypeKeys.開放型廊下
                        smokeType = "開放廊下"
                    Case UnitFireSafetySmokeTypeKeys.自然排煙
                        smokeType = "自然排煙"
                    Case UnitFireSafetySmokeTypeKeys.機械排煙_一般
                        smokeType = "機械排煙"
                    Case UnitFireSafetySmokeTypeKeys.機械排煙_加圧式
                        smokeType = "加圧排煙"
                    Case UnitFireSafetySmokeTypeKeys.その他
                        smokeType = "その他"
                End Select
            End If
        End If


        Return smokeType
    End Function

    Protected Overrides Function GetTemporaryGroup() As Group
        ' Wraps _document in a new smoke document and returns a freshly added group from it.
        Dim doc As New DocumentUnitFireSafetySmoke(_document)
        Return doc.Groups.Add()
    End Function

    Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
        ' Checking not applicable disables the type group, and unchecking it enables the group
        ' again. The checked states inside the group are left unchanged.
        _smokeGroupCheckBox.Enabled = Not DirectCast(sender, CheckBox).Checked
    End Sub

End Class
End Namespace
