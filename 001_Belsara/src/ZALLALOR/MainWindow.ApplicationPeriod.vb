' This code stores the application timing that the user picks on the main form, and keeps the rows
' of a DocumentUnitRenewal document in step with the rooms. A click on a timing button goes to
' ExecSelectRequestTimeButton, which may ask the user to confirm that data will be cleared, then
' saves the choice with SetSelectRequestTimeData and collapses the panel with
' SetRequestTimeSelectUI. The change button reopens the panel with ResetRequestTimeSelectUI. Both
' paths share _beforeTime: the change handler records the document's current timing there, so the
' next pick can be compared with it. Two helpers walk each row's comma-separated 住戸Key string; one
' copies rows into dictionaries and the other strips room keys out of the string.
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.UnitRenewals
Imports Belsara.DiagramDatas.Rooms
Imports Belsara.FixedDataObjects
Imports System.IO

Namespace ZALLALOR
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies rows of doc into renewalDatas, which the caller owns and only ever has items
    ''' appended. A row is copied only if its layer count at layer 0 is above zero and one of its
    ''' listed rooms has a ModifyRoom whose ModifyItems contain 住戸_更新対策. This method only reads doc.
    ''' </summary>
    Private Sub BackupModifyRegisteredDesignDocument(ByVal doc As DocumentUnitRenewal, ByVal renewalDatas As List(Of Dictionary(Of DocumentUnitRenewalKeys, String)))
        '***ドキュメントに設定されているrenewalDataをバックアップする
        Dim tryMakeRowCount As Integer = doc.GetIntValue(DocumentUnitRenewalKeys.設計内容数)
        For i As Integer = 0 To tryMakeRowCount - 1
            ' The number of layers is read at layer 0 of the row, and it sets how many layer
            ' blocks are copied below.
            Dim tryMakeFloorCount As Integer = doc.GetIntValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.層数, 0))
            If tryMakeFloorCount > 0 Then
                Dim roomKeyString As String = doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0))
                ' 住戸Key holds room keys such as "61,15". Empty pieces, for example from "61,,15",
                ' are skipped. CInt throws on a piece that is not numeric.
                Dim split() As String = roomKeyString.Split(","c)
                For Each roomIdentifer In split
                    If roomIdentifer.Length > 0 Then
                        Dim roomKey As Integer = CInt(roomIdentifer)
                        ' If the room lookup gives Nothing, that key is skipped and the next key
                        ' in the row is tried.
                        Dim targetRoom As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms(roomKey)
                        If Not targetRoom Is Nothing Then
                            ' TryCurrentRoomItem may return Nothing. A room with no ModifyRoom, or
                            ' one without 住戸_更新対策, does not qualify the row.
                            Dim targetModifyRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(targetRoom)
                            If Not (targetModifyRoom Is Nothing) AndAlso targetModifyRoom.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) Then
                                ' One dictionary is made per row: the first qualifying room backs
                                ' the row up, and Exit For below skips the row's other rooms.
                                Dim renewalData As New Dictionary(Of DocumentUnitRenewalKeys, String)
                                tryMakeRowCount += 1

                                ' Layer 0 also copies the row-level values listed under the
                                ' existing comment. Every layer, including layer 0, then copies
                                ' the same set of per-layer values.
                                For makeLine As Integer = 0 To tryMakeFloorCount - 1
                                    If makeLine = 0 Then
                                        'ライン番号ゼロの行の場合はライン数関係なくデータを新規登録行に入れていく
                                        renewalData.Add(DocumentUnitRenewalKeys.タイプ名, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.タイプ名, makeLine)))
                                        renewalData.Add(DocumentUnitRenewalKeys.最終グループ番号, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最終グループ番号, makeLine)))
                                        renewalData.Add(DocumentUnitRenewalKeys.住戸Key, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, makeLine)))
                                        renewalData.Add(DocumentUnitRenewalKeys.設計内容の要約, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.設計内容の要約, makeLine)))
                                        renewalData.Add(DocumentUnitRenewalKeys.層数, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.層数, makeLine)))
                                        renewalData.Add(DocumentUnitRenewalKeys.行番号, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.行番号, makeLine)))
                                    End If
                                    ' Per-layer keys are shifted by makeLine * LayerOffset so that
                                    ' all layers fit in one dictionary. For example, on layer 2
                                    ' the value of 設計内容数 is stored under 設計内容数 + 2 * LayerOffset.
                                    ' Dictionary.Add throws on a duplicate key, so shifted keys
                                    ' must not collide with each other or with the layer-0-only
                                    ' keys.
                                    renewalData.Add(DocumentUnitRenewalKeys.設計内容数 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.設計内容数, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_上階床レベル差 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階床レベル差, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_上階床厚 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階床厚, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.低減値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.低減値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_低減値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_低減値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.躯体天井高_表示値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_表示値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_上階床レベル差 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階床レベル差, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_上階スラブ符号 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階スラブ符号, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_上階梁成床厚 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階梁成床厚, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_内法高さ_設計値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_設計値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_内法高さ_低減値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_低減値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_内法高さ_表示値 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_部位_梁 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_梁, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.最低部室_部位_その他 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_その他, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.住戸専用部_壁の有無 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.住戸専用部_壁の有無, makeLine)))
                                    renewalData.Add(DocumentUnitRenewalKeys.住戸専用部_柱の有無 + makeLine * DocumentUnitRenewalKeys.LayerOffset, doc.GetValue(doc.GetDataKey(i, DocumentUnitRenewalKeys.住戸専用部_柱の有無, makeLine)))
                                Next
                                ' Rows with no qualifying room add nothing, so an index in
                                ' renewalDatas need not match the row index in doc.
                                renewalDatas.Add(renewalData)
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub


    ' **************************************************
    ' * 住戸をドキュメントから削除したことに伴って住戸Ｋｅｙに入っている
    ' * 住戸Ｋｅｙを削除する処理
    ' **************************************************
    Private Sub RemoveModifyRoomKeyFromUnitRenewalDocument(ByVal ud As DocumentUnitRenewal, ByVal modifyRegisterdRooms As List(Of DiagramRoom))
        With ud
            ' Removes from each row's 住戸Key string every key that matches the Key of a room in
            ' modifyRegisterdRooms, and keeps the remaining keys in their original order.
            Dim tryMakeRowCount As Integer = .GetIntValue(DocumentUnitRenewalKeys.設計内容数)
            For i As Integer = 0 To tryMakeRowCount - 1
                Dim tryMakeFloorCount As Integer = .GetIntValue(.GetDataKey(i, DocumentUnitRenewalKeys.層数, 0))

                ' 住戸キーの文字列(例：61,15)を取得する
                Dim roomKeyString As String = .GetValue(.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0))

                ' A row whose layer count is zero or less keeps its 住戸Key string exactly as it is.
                ' Only rows with layers are rebuilt.
                If tryMakeFloorCount > 0 Then
                    ' 住戸キーの文字列を , で分割する
                    Dim split() As String = roomKeyString.Split(","c)
                    ' Example: "61,15,7" with room 15 in the list becomes "61,7". If every key
                    ' matches, the row is set to an empty string, which is still written back.
                    Dim newKeyString As String = ""
                    For Each roomIdentifer In split
                        If roomIdentifer.Length > 0 Then
                            ' 住戸キーの文字列をint型に変換する
                            Dim roomKey As Integer = CInt(roomIdentifer)

                            ' Each key is checked by a linear scan that compares room.Key with the
                            ' parsed integer. The first match ends the scan.
                            Dim registerd As Boolean = False
                            For Each room In modifyRegisterdRooms
                                ' もし1件でも住戸キーの文字列をint型に変換したものと一致するものがあればリストに残す
                                If room.Key = roomKey Then
                                    registerd = True
                                    Exit For
                                End If
                            Next
                            ' 合致しなかった住戸キーを登録する
                            If registerd = False Then
                                ' A comma is added only between kept keys, so the result has no
                                ' leading comma. Empty pieces are dropped as well, so "61,,15"
                                ' with no matches is written back as "61,15".
                                If newKeyString = "" Then
                                    newKeyString = roomIdentifer
                                Else
                                    newKeyString = newKeyString + "," + roomIdentifer
                                End If
                            End If
                        End If
                    Next
                    ' The string is written to layer 0 of the row, the same key it was read from.
                    .SetValue(.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0), newKeyString)
                End If
            Next
        End With
    End Sub
    ' *****************************************************
    ' * _selectRequestTimeButton_MouseEnter
    ' * _selectRequestTimeButton_MouseLeave
    ' * 時期選択用ボタンイベントハンドラ
    ' *****************************************************
    Private Sub _selectRequestTimeButton_MouseEnter(sender As Object, e As EventArgs)
        ' TryCast gives Nothing for a sender that is not a Button, and Nothing matches no branch,
        ' so only the five timing buttons change colour on hover.
        Dim button As Button = TryCast(sender, Button)
        If button Is _select20220219BeforeButton Then
            _select20220219BeforeButton.BackColor = Color.PaleTurquoise
        ElseIf button Is _select20220220AfterButton Then
            _select20220220AfterButton.BackColor = Color.GreenYellow
        ElseIf button Is _select20220401AfterButton Then
            _select20220401AfterButton.BackColor = Color.LightCoral
        ElseIf button Is _select20221001AfterButton Then
            _select20221001AfterButton.BackColor = Color.Violet
        ElseIf button Is _select20230401AfterButton Then
            _select20230401AfterButton.BackColor = Color.PeachPuff
        End If
    End Sub

    ''' <summary>
    ''' The leave colours are the same resting colours that ExecSelectRequestTimeButton sets on
    ''' click. The label that SetRequestTimeSelectUI fills therefore copies the resting colour, not
    ''' the hover colour.
    ''' </summary>
    Private Sub _selectRequestTimeButton_MouseLeave(sender As Object, e As EventArgs)
        Dim button As Button = TryCast(sender, Button)
        ' [変更]標準と色を同じに
        If button Is _select20220219BeforeButton Then
            _select20220219BeforeButton.BackColor = Color.LightSeaGreen
        ElseIf button Is _select20220220AfterButton Then
            _select20220220AfterButton.BackColor = Color.OliveDrab
        ElseIf button Is _select20220401AfterButton Then
            _select20220401AfterButton.BackColor = Color.Firebrick
        ElseIf button Is _select20221001AfterButton Then
            _select20221001AfterButton.BackColor = Color.DarkViolet
        ElseIf button Is _select20230401AfterButton Then
            _select20230401AfterButton.BackColor = Color.Coral
        End If
    End Sub

    ''' <summary>
    ''' A sender that is not a Button arrives as Nothing, and ExecSelectRequestTimeButton returns at
    ''' once without changing anything.
    ''' </summary>
    Private Sub _selectRequestTimeButton_Click(sender As Object, e As EventArgs)
        Dim button As Button = TryCast(sender, Button)
        ExecSelectRequestTimeButton(button)
    End Sub

    ''' <summary>
    ''' The current timing is saved into _beforeTime before the stored timing is reset to None. The
    ''' next button pick compares against that saved value to decide which warnings to show. With no
    ''' open document, _beforeTime stays None and those warnings are skipped.
    ''' </summary>
    Private Sub _changeRequestTimeButton_Click(sender As Object, e As EventArgs)
        ' [変更]選択の初期化は None で行う
        _beforeTime = TimingOfApplicationKeys.None
        If _root.ActiveDocument IsNot Nothing Then
            _beforeTime = _root.ActiveDocument.Properties.TimingOfApplication
        End If

        ' The stored data is cleared first, then the panel is reopened. Button states and menu
        ' colours are refreshed last, so they reflect the cleared value.
        SetSelectRequestTimeData(TimingOfApplicationKeys.None)
        ResetRequestTimeSelectUI()
        RefreshButtonState()
        RefreshMenuButtonBackColor()
    End Sub
    Private Sub _selectDateExplainButton_Click(sender As Object, e As EventArgs)
        ' The PDF is expected next to the executable, in Application.StartupPath, and is opened
        ' through the shell.
        Dim filePath As String = Path.Combine(Application.StartupPath, "改正情報.pdf")

        Try
            Belsara.Utilitys.FileTools.OpenWithShell(filePath)
        Catch ex As Exception
            ' On failure, the active form's cursor is set back to default before the warning is
            ' shown. The message contains the path and the exception text.
            If Form.ActiveForm IsNot Nothing Then
                Form.ActiveForm.Cursor = Cursors.Default
            End If
            Dim message As String = "'" & filePath & "' を開くことができませんでした。" + Environment.NewLine + Environment.NewLine + ex.Message
            MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' 請求時期を選択するボタンがクリックされた時の処理
    ''' </summary>
    ''' <param name="button">請求時期を選択するボタン</param>
    ''' <remarks>
    ''' 請求時期選択ボタンはデザインモード時に追加しているので、処理する時期を、
    ''' それらのボタンのクリックイベントと、イベント用にカスタマイズする場合に
    ''' 使用する総称ハンドラーから呼び出す共通の処理を別実装しています。
    ''' </remarks>
    Private Sub ExecSelectRequestTimeButton(ByVal button As Button)
        ' selected stays None when the button is not one of the five timing buttons.
        Dim selected As TimingOfApplicationKeys = TimingOfApplicationKeys.None

        ' A Nothing button returns before any state or UI change.
        If button Is Nothing Then
            ' [変更]クリック処理に
            Return
        ElseIf button Is _select20220219BeforeButton Then
            ' [変更]標準と色を同じに
            _select20220219BeforeButton.BackColor = Color.LightSeaGreen
            selected = TimingOfApplicationKeys.Before220219
        ElseIf button Is _select20220220AfterButton Then
            ' [変更]標準と色を同じに
            _select20220220AfterButton.BackColor = Color.OliveDrab
            selected = TimingOfApplicationKeys.After220220
        ElseIf button Is _select20220401AfterButton Then
            ' [変更]標準と色を同じに
            _select20220401AfterButton.BackColor = Color.Firebrick
            selected = TimingOfApplicationKeys.After220401
        ElseIf button Is _select20221001AfterButton Then
            ' [変更]標準と色を同じに
            _select20221001AfterButton.BackColor = Color.DarkViolet
            selected = TimingOfApplicationKeys.After221001
        ElseIf button Is _select20230401AfterButton Then
            ' [変更]標準と色を同じに
            _select20230401AfterButton.BackColor = Color.Coral
            selected = TimingOfApplicationKeys.After230401

        End If

        ' The confirmation prompts run only when a document is open. With no document, the choice
        ' is applied below without any prompt.
        If _root.ActiveDocument IsNot Nothing Then
            ' [変更]長期対応に伴って
            If _root.ActiveDocument.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso
                    _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso
                    _beforeTime <> Nothing AndAlso
                    _beforeTime <> TimingOfApplicationKeys.None Then

                ' These checks apply only when 長期使用構造等であることの確認の要否 exists and is true, and a
                ' previous timing is recorded. Moving to Before220219 from any other timing asks
                ' for confirmation. Any answer other than Yes returns and leaves the timing and
                ' the panel unchanged.
                If _beforeTime <> TimingOfApplicationKeys.Before220219 AndAlso selected = TimingOfApplicationKeys.Before220219 Then
                    If MessageBox.Show("長期使用構造等の情報がクリアされます。" + vbCrLf + "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                        Return
                    End If
                Else
                    Dim isResetEvaluationNow As Boolean = False
                    ' In any other case, a prompt appears only when the choice crosses
                    ' TimingOfApplicationKeys.After221130 in either direction, which depends on
                    ' the enum's numeric order. If the previous and new timings are both below it,
                    ' or both at or above it, no prompt is shown.
                    If _beforeTime < TimingOfApplicationKeys.After221130 AndAlso selected >= TimingOfApplicationKeys.After221130 Then
                        isResetEvaluationNow = True
                    ElseIf _beforeTime >= TimingOfApplicationKeys.After221130 AndAlso selected < TimingOfApplicationKeys.After221130 Then
                        isResetEvaluationNow = True
                    End If
                    If isResetEvaluationNow AndAlso MessageBox.Show("長期使用構造等の設計内容はクリアされますがよろしいでしょうか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                        Return
                    End If
                End If
            End If
            ' Any entry returned by ContaintsUnitThermalDisableRank for the new timing triggers a
            ' prompt. The grades named in the message depend on whether the new timing is at or
            ' after After220401. Declining returns without applying the timing.
            Dim hasRank As Dictionary(Of EvaluationItemTypeKeys, List(Of Integer)) = ContaintsUnitThermalDisableRank(selected, False)
            If hasRank.Any() Then
                Dim message As String = "5-1 等級7、6、5、5-2 等級6"
                If selected >= TimingOfApplicationKeys.After220401 Then
                    message = "5-1 等級7、6"
                End If
                If MessageBox.Show(message + " の設計内容がクリアされます。" + vbCrLf + "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                    Return
                End If
            End If
            ' This is a reminder only: it has just an OK button and does not stop the timing from
            ' being applied. It appears when the application is entered, the new timing is at or
            ' after After221130, the long-term flag is true, and 区分所有住宅の該当の有無 has never been set.
            If _root.ActiveDocument.IsApplicationInputted AndAlso
               selected >= TimingOfApplicationKeys.After221130 AndAlso
               _root.ActiveDocument.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso
               _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso
               Not _root.ActiveDocument.ApplicationBuilding.DataDictionary.ContainsKey(DocumentApplicationBuildingKeys.区分所有住宅の該当の有無) Then
                MessageBox.Show("申請書の作成―建築物に関する事項―12.備考の" + vbCrLf + "「区分所有住宅の該当の有無」を選択してください", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' [変更]パネル制御を分離してUI処理の統一化
        SetSelectRequestTimeData(selected)
        ' button cannot be Nothing here, because a Nothing button returned earlier.
        ' SetRequestTimeSelectUI reads its Text and BackColor.
        SetRequestTimeSelectUI(button)
        RefreshButtonState()
        RefreshMenuButtonBackColor()
    End Sub

    ''' <summary>
    ''' Reopens the selection panel: the timing buttons are shown, the chosen-timing label and the
    ''' change button are hidden, and the long-term note is shown again. The height of 400 is used
    ''' while the buttons are visible, against 150 when the panel is collapsed.
    ''' </summary>
    Private Sub ResetRequestTimeSelectUI()
        _select20220219BeforeButton.Visible = True
        _select20220220AfterButton.Visible = True
        _select20220401AfterButton.Visible = True
        _select20221001AfterButton.Visible = True

        _changeRequestTimeButton.Visible = False
        _selectRequestTimeLabel.Visible = False
        _explainApplyLongTermLabel.Visible = True
        _explainApplyLongTermLabel.Text = "※当ツールは長期確認" & vbCrLf & " 申請(長期単独の申請)" & vbCrLf & " に対応しておりません。"
        _requestTimeSelectPanel.Height = 400
    End Sub

    ''' <summary>
    ''' Collapses the panel to a label that copies the chosen button's text and colour, with the
    ''' change button shown so the user can pick again.
    ''' </summary>
    Private Sub SetRequestTimeSelectUI(button As Button)
        _selectRequestTimeLabel.Text = button.Text
        _selectRequestTimeLabel.Visible = True
        _selectRequestTimeLabel.BackColor = button.BackColor

        _select20220219BeforeButton.Visible = False
        _select20220220AfterButton.Visible = False
        _select20220401AfterButton.Visible = False
        _select20221001AfterButton.Visible = False

        _changeRequestTimeButton.Visible = True
        _explainApplyLongTermLabel.Visible = False
        _requestTimeSelectPanel.Height = 150
    End Sub

End Class


End Namespace
