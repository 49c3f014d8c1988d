' Edits a unit's fire-escape entry: a not-applicable flag, one balcony choice, any number of
' evacuation tools, up to five free-text "other" entries, and the description panel. RefreshPage
' pulls stored values into the controls through SetData and then recomputes enabled states.
' StorePage clears the destination group's data and writes back only what is checked or filled in.
' The handlers and RefreshEnableState keep "other" from being checked together with balcony or
' tool boxes. Each item checkbox carries its fixed-data entry in Tag, and loading, saving and the
' summary all use that tag to map the box to a document key.
Option Explicit On

Imports System.Windows.Forms
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.UserControlObjects.GroupCheckBox

Namespace ZALLALOR
Public Class UnitFireEscape

#Region "コンストラクタ"

  ''' <summary>
  ''' コンストラクタ
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Binds the page to the unit fire-escape document before any control is filled, then builds the
  ''' two checkbox groups and the "other" combo boxes; RefreshEnableState runs last so the first
  ''' enabled states match the empty selection.
  ''' </summary>
  Public Sub New(ByVal root As Root,
                 ByVal containerKeyValue As WorkPageContainerKeys)
    MyBase.New(root, containerKeyValue)

    InitializeComponent()

    Me.ActiveUnitDocument = Me._root.ActiveDocument.UnitFireEscape
    Me._displayItemKey = WorkPageKeys.住戸_火災_脱出対策
    InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, _workAreaPanel)
    InitializeControlDesignSettings(Me)

    'まずはタグを設定する
    Me._descriptionPanel.Tag = DescriptionGroupKeys.グループ1
    Me._descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
    Me._descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
    Me._descriptionTextBox1.Tag = DescriptionItemKeys.その他
    Me._descriptionTextBox2.Tag = DescriptionItemKeys.その他2
    Me._descriptionTextBox3.Tag = DescriptionItemKeys.その他3

    With _balconyGroupCheckBox
      ' Exclusive allows at most one balcony box to be checked, which is why CreateDefaultSummary
      ' and the "other" handler read a single CheckedItem.
      .Exclusive = True
      ' The fixed-data entry is passed as the item's tag; SetData finds boxes with FindItemByTag
      ' and StorePage casts Tag back to this type, so the tag must stay this entry.
      Me._inputControls.Add(.AddItem(FixedDatas.UnitFireEscapeEvacuationToolTypes(UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー).Text,
                                     FixedDatas.UnitFireEscapeEvacuationToolTypes(UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー)))
      Me._inputControls.Add(.AddItem(FixedDatas.UnitFireEscapeEvacuationToolTypes(UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー).Text,
                                     FixedDatas.UnitFireEscapeEvacuationToolTypes(UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー)))
      .Refresh()
    End With

    With _evacuationToolGroupCheckBox
      .Exclusive = False
      ' Walks the enum values in numeric order from 避難器具_滑り棒 up to 10, so a tool key only gets a
      ' box if it lies in that contiguous range; tools are labelled with Note, while balconies use
      ' Text.
      For key As UnitFireEscapeEvacuationToolTypeKeys = UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り棒 To CType(10, UnitFireEscapeEvacuationToolTypeKeys)
        Me._inputControls.Add(.AddItem(FixedDatas.UnitFireEscapeEvacuationToolTypes(key).Note,
                                       FixedDatas.UnitFireEscapeEvacuationToolTypes(key)))
      Next key
      .Refresh()
    End With

    'その他
    For index As Integer = 1 To 5
      ' Looks the boxes up by name, so the designer fields _otherComboBox1 to _otherComboBox5 must
      ' keep exactly these names; the blank first entry lets the user clear a box back to empty
      ' text, which saving treats as unused.
      Dim comboBox As ComboBox = CType(Me.GetControlByName("_otherComboBox" & index.ToString), ComboBox)
      With comboBox
        .Items.Add("")
        .Items.Add("設置なし")
        .Items.Add("地上へ通ずる専用庭")
        .Items.Add("地上へ通ずるバルコニー")
        .Items.Add("地上へ通ずるテラス")
      End With
    Next index

    'ﾌｫｰﾑの表示設定
    RefreshEnableState()
    root.SetHelpTopic(Me, HelpTopicIDs.脱出対策_火災時)

  End Sub

#End Region

#Region "メソッド"

  ''' <summary>
  ''' 画面をリセットします
  ''' </summary>
  Public Overrides Sub ResetPage()
    ' Reapplies the enabled states after the base class resets the controls.
    MyBase.ResetPage()
    Me.RefreshEnableState()
  End Sub

  ''' <summary>
  ''' 文章登録データから入力項目にデータを反映します
  ''' </summary>
  ''' <remarks></remarks>
  Protected Sub SetData()
    ' Without a group or document nothing is loaded, and the controls keep whatever they showed
    ' before.
    If ActiveGroup Is Nothing Then Exit Sub
    If ActiveUnitDocument Is Nothing Then Exit Sub

    Dim fireEscapeDocument As DocumentUnitFireEscape = Me.ActiveUnitDocument

    '該当なしの状態をチェック
    Dim isNotApplicable As Boolean = fireEscapeDocument.GetBoolValue(DocumentUnitFireEscapeKeys.該当なし)
    ' When the value changes, this raises the box's CheckedChanged handler, which enables or
    ' disables the groups to match.
    Me._notApplicableCheckBox.Checked = isNotApplicable

    If isNotApplicable = False Then

      'グループチェックボックスのデータ反映
      For Each type As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys) In FixedDatas.UnitFireEscapeEvacuationToolTypes
        ' This pass handles only the two balcony keys, although the fixed list holds every
        ' evacuation type, including the tools read in the next loop.
        Select Case type.Key
          Case UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー,
               UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー
            '直通及び隣戸バルコニー
            Dim balconyCheckBox As CheckBox = Me._balconyGroupCheckBox.FindItemByTag(type, False)
            If balconyCheckBox IsNot Nothing Then
              Dim balconyChecked As Boolean = False
              Dim key As DocumentUnitFireEscapeKeys = fireEscapeDocument.ConvertFromUnitFireEscapeEvacuationToolTypesKey(type.Key)
              If key <> DocumentUnitFireEscapeKeys.None Then
                ' A missing or unparsable value makes TryParse yield False, so only a stored
                ' "True" checks the box; keys that StorePage never wrote read as unchecked.
                Boolean.TryParse(fireEscapeDocument.GetValue(key), balconyChecked)
                balconyCheckBox.Checked = balconyChecked
              End If
            End If
        End Select
      Next type

      '避難器具
      For Each type As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys) In FixedDatas.UnitFireEscapeEvacuationToolTypes
        ' Every type is tried here, and those without a box in the tool group, such as the
        ' balconies, are skipped by the Nothing check.
        Dim evacuationToolCheckBox As CheckBox = Me._evacuationToolGroupCheckBox.FindItemByTag(type, False)
        If evacuationToolCheckBox IsNot Nothing Then
          Dim checkState As Boolean = False
          Dim key As DocumentUnitFireEscapeKeys = fireEscapeDocument.ConvertFromUnitFireEscapeEvacuationToolTypesKey(type.Key)
          If key <> DocumentUnitFireEscapeKeys.None Then
            Boolean.TryParse(fireEscapeDocument.GetValue(key), checkState)
            evacuationToolCheckBox.Checked = checkState
          End If
        End If
      Next type

      Me._otherComboBox1.Text = fireEscapeDocument.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容1)
      Me._otherComboBox2.Text = fireEscapeDocument.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容2)
      Me._otherComboBox3.Text = fireEscapeDocument.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容3)
      Me._otherComboBox4.Text = fireEscapeDocument.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容4)
      Me._otherComboBox5.Text = fireEscapeDocument.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容5)
      ' Any non-empty text turns on _otherCheckBox; if it was not already checked, its handler
      ' then unchecks the balcony and tool boxes just loaded, so "other" wins when both were
      ' stored.
      If _otherComboBox1.Text.Length > 0 Or
         _otherComboBox2.Text.Length > 0 Or
         _otherComboBox3.Text.Length > 0 Or
         _otherComboBox4.Text.Length > 0 Or
         _otherComboBox5.Text.Length > 0 Then
        Me._otherCheckBox.Checked = True
      End If

    End If

    '画面の表示設定
    Me.LoadDescription(Me._descriptionPanel, Me.ActiveUnitDocument)
  End Sub

  ''' <summary>
  ''' 画面を表示するより前に呼ばれるメソッド。
  ''' 文章登録データから入力項目にデータを反映します。
  ''' </summary>
  ''' <remarks></remarks>
  Public Overrides Sub RefreshPage()
    ' SetData runs before RefreshEnableState because setting Checked values in code changes which
    ' items must be enabled; the description panel is connected only after its values are loaded.
    MyBase.RefreshPage()
    SetData()
    RefreshEnableState()
    ConnectDescription(_descriptionPanel)
  End Sub

  Public Overrides Sub WorkPageClosing()
    MyBase.WorkPageClosing()
    ' The description panel is released before its contents are saved to the active document.
    Me.ReleaseDescription(Me._descriptionPanel)
    Me.SaveDescription(_descriptionPanel, ActiveUnitDocument)
  End Sub

  ''' <summary>
  ''' 画面を保存するより前に呼ばれるメソッド。
  ''' </summary>
  ''' <remarks></remarks>
  Public Overrides Sub StorePage()
    ' A cancelled save runs nothing, not even the base store.
    If Me.CancelStorePage = True Then Exit Sub
    MyBase.StorePage()

    If Me.ActiveUnitDocument Is Nothing Then Exit Sub
    If Me.ActiveUnitDocument.DestGroup Is Nothing Then Exit Sub

    Dim fireEscapeDocument As DocumentUnitFireEscape = Me.ActiveUnitDocument
    'リセット
    fireEscapeDocument.DestGroup.DataDictionary.Clear()

    '該当なし
    If Me._notApplicableCheckBox.Checked = True Then
      ' Not applicable is stored alone, and the other controls are ignored even if they still hold
      ' selections.
      fireEscapeDocument.SetValue(DocumentUnitFireEscapeKeys.該当なし, Boolean.TrueString)

    Else


      Dim balconyKeys As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys)
      Dim documentKeys As DocumentUnitFireEscapeKeys

      'バルコニー
      For Each balcony As CheckBox In Me._balconyGroupCheckBox.Items
        If balcony.Checked = True Then
          balconyKeys = CType(balcony.Tag, DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys))
          documentKeys = fireEscapeDocument.ConvertFromUnitFireEscapeEvacuationToolTypesKey(balconyKeys.Key)
          If documentKeys <> DocumentUnitFireEscapeKeys.None Then
            ' Checked.ToString is always "True" here, which is the value SetData parses back.
            fireEscapeDocument.SetValue(documentKeys, balcony.Checked.ToString)
          End If
        End If
      Next balcony


      '避難器具
      Dim evacuationTypesKey As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys)
      Dim documentTypesKey As DocumentUnitFireEscapeKeys

      ' The loop variable is a tool box despite its name, and each checked tool is written the
      ' same way as a balcony.
      For Each balcony As CheckBox In Me._evacuationToolGroupCheckBox.Items
        If balcony.Checked = True Then
          evacuationTypesKey = CType(balcony.Tag, DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys))
          documentTypesKey = fireEscapeDocument.ConvertFromUnitFireEscapeEvacuationToolTypesKey(evacuationTypesKey.Key)
          If documentTypesKey <> DocumentUnitFireEscapeKeys.None Then
            fireEscapeDocument.SetValue(documentTypesKey, balcony.Checked.ToString)
          End If
        End If
      Next balcony

      'その他
      If _otherCheckBox.Checked = True Then
        ' Non-empty texts are packed into consecutive key values counted from 13, skipping blanks:
        ' with box 1 empty and boxes 2 and 3 filled, the values go to 13 and 14 and index ends at
        ' 2.
        Dim index As Integer = 0
        If _otherComboBox1.Text.Length > 0 Then
          fireEscapeDocument.SetValue(CType(13 + index, DocumentUnitFireEscapeKeys), _otherComboBox1.Text)
          index += 1
        End If
        If _otherComboBox2.Text.Length > 0 Then
          fireEscapeDocument.SetValue(CType(13 + index, DocumentUnitFireEscapeKeys), _otherComboBox2.Text)
          index += 1
        End If
        If _otherComboBox3.Text.Length > 0 Then
          fireEscapeDocument.SetValue(CType(13 + index, DocumentUnitFireEscapeKeys), _otherComboBox3.Text)
          index += 1
        End If
        If _otherComboBox4.Text.Length > 0 Then
          fireEscapeDocument.SetValue(CType(13 + index, DocumentUnitFireEscapeKeys), _otherComboBox4.Text)
          index += 1
        End If
        If _otherComboBox5.Text.Length > 0 Then
          fireEscapeDocument.SetValue(CType(13 + index, DocumentUnitFireEscapeKeys), _otherComboBox5.Text)
          index += 1
        End If
      End If

    End If

    ' Description values are saved last, after the clear above.
    SaveDescription(_descriptionPanel, ActiveUnitDocument)
  End Sub

  Protected Overrides Function CreateDefaultSummary() As String
    Dim summary As String = ""

    ' The summary follows a priority: "not applicable" stands alone; otherwise the balcony label
    ' comes first, then each checked tool, and "その他" is used only when nothing else was added.
    If _notApplicableCheckBox.Checked = True Then
      '該当なし
      summary = "該当なし"
    Else
      '直通及び隣戸バルコニー
      If _balconyGroupCheckBox.CheckedItem IsNot Nothing Then
        Dim balconyKey As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys) =
            CType(_balconyGroupCheckBox.CheckedItem.Tag, DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys))
        Select Case balconyKey.Key
          Case UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー
            summary = "直通バルコニー"
          Case UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー
            summary = "隣戸バルコニー"
        End Select
      End If

      '避難器具
      For Each tool As CheckBox In _evacuationToolGroupCheckBox.Items
        If tool.Checked Then

          If summary.Length > 0 Then
            ' A separator is added before a tool only when text already exists; for example, a
            ' direct balcony plus a ladder gives "直通バルコニー", the separator, then "はしご", in the
            ' group's item order.
            summary = summary & _summarySeparator
          End If

          Dim roomKey As DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys) =
            CType(tool.Tag, DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys))
          Select Case roomKey.Key
            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難ロープ
              summary += "ロープ"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難はしご
              summary += "はしご"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り台
              summary += "滑り台"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難用タラップ
              summary += "タラップ"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難橋
              summary += "避難橋"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り棒
              summary += "滑り棒"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_緩降機
              summary += "緩降機"

            Case UnitFireEscapeEvacuationToolTypeKeys.避難器具_救助袋
              summary += "救助袋"

          End Select
        End If
      Next tool

      If summary.Length = 0 AndAlso _otherCheckBox.Checked = True Then
        summary += "その他"
      End If

    End If

    Return summary
  End Function

  Protected Overrides Function GetTemporaryGroup() As Group

    ' Wraps _document in a new fire-escape document and returns the group just added to it.
    Dim document As DocumentUnitFireEscape = New DocumentUnitFireEscape(Me._document)
    Return document.Groups.Add()
  End Function

#End Region

#Region "イベント"

  Private Sub _notApplicableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableCheckBox.CheckedChanged
    ' Each group and the "other" box take the inverse of "not applicable"; the "other" panel also
    ' needs _otherCheckBox checked, the same rule RefreshEnableState applies.
    Dim enableState As Boolean = Not DirectCast(sender, CheckBox).Checked

    Me._balconyGroupCheckBox.Enabled = enableState
    Me._evacuationToolGroupCheckBox.Enabled = enableState
    Me._otherCheckBox.Enabled = enableState
    Me._otherPanel.Enabled = enableState And Me._otherCheckBox.Checked
  End Sub

  Private Sub _evacuationToolGroupCheckBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub _otherCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _otherCheckBox.CheckedChanged

    If Me._otherCheckBox.Checked Then
      '他にチェックを入れると他の項目は外れる

      If Me._balconyGroupCheckBox.CheckedItem IsNot Nothing Then
        ' Exclusive allows at most one checked balcony, so clearing CheckedItem clears the whole
        ' balcony group.
        Me._balconyGroupCheckBox.CheckedItem.Checked = False
      End If

      For Each evacuationTool As CheckBox In Me._evacuationToolGroupCheckBox.Items
        evacuationTool.Checked = False
      Next evacuationTool
    End If

    ' Recomputed afterwards so that the item boxes are disabled while "other" is on and enabled
    ' again once it is turned off.
    Me.RefreshEnableState()
  End Sub

  Private Sub RefreshEnableState()
    ' "Other" counts as active only when its box is checked and no balcony or tool is checked;
    ' when active, every balcony and tool box is disabled and the text panel enabled, and the
    ' reverse otherwise. _otherCheckBox itself stays enabled, so the user can still switch to
    ' "other", which clears the item boxes.
    Dim otherEnabled As Boolean = Me._otherCheckBox.Checked

    '他の項目が選択されている場合はその他を選択できない
    If Me._balconyGroupCheckBox.CheckedItem IsNot Nothing Or
       Me._evacuationToolGroupCheckBox.CheckedItem IsNot Nothing Then
      otherEnabled = False
    End If

    'その他にチェックが入っている場合は、その他以外にはチェックが入っていない
    For Each balcony As CheckBox In Me._balconyGroupCheckBox.Items
      balcony.Enabled = Not otherEnabled
    Next balcony

    For Each evacuationTool As CheckBox In Me._evacuationToolGroupCheckBox.Items
      evacuationTool.Enabled = Not otherEnabled
    Next evacuationTool

    Me._otherPanel.Enabled = otherEnabled
  End Sub

  Private Sub OnGroupCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As GroupCheckBoxCheckedChangedEventArgs) Handles _evacuationToolGroupCheckBox.CheckedChanged, _balconyGroupCheckBox.CheckedChanged
    ' Both groups share this handler, so a check change in either one recomputes the enabled
    ' states.
    Me.RefreshEnableState()
  End Sub

#End Region

End Class
End Namespace
