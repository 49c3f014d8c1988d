' Handles the main window's function buttons for the active document held by _root. The handlers
' start a modification-design application, export application XML, open the display-item,
' evaluation-item and revision-history dialogs, and import design content from a design-evaluation
' project file. Starting a modification design resets groups marked 変更設計 back to 新規設計, converts
' the document, saves it under a new name, closes it and reopens that file. The import loads a
' second document, then copies building sections and unit groups into the active document, keeping
' whatever its modify rooms record as changed. Several handlers call RefreshButtonState afterwards
' so the buttons match the document properties they changed.
Imports Belsara.Utilty
Imports Belsara.FixedDataObjects
Imports Belsara.BaseObjects
Imports Belsara.DocumentObjects
Imports Belsara.DialogObjects

Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.ElTabelle
Imports Belsara.BaseCollections

Imports C1.Win.C1FlexGrid

Namespace ZALLALOR
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The order of steps matters here. The read-only check and the confirmation run first, then
    ''' earlier modification data is reset. After that the document is converted and FilePath is
    ''' replaced before Save and Close, and only then is the new file opened.
    ''' </summary>
    Private Sub _modiryDesignButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A read-only document stops here, before any confirmation is shown or any data is
        ' changed.
        If _root.ActiveDocument.FileReadOnly = True Then
            Dim msg As String = "読取り専用で開いた場合、変更申請は開始できません。" & vbCrLf & "処理を中止します。"
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The new name comes from the next modification number: with ModifyCount 0 the name for
        ' number 1 is requested, with ModifyCount 2 the name for number 3.
        Dim fileStr As String = _root.ActiveDocument.GetModifyDesignFileName(_root.ActiveDocument.Properties.ModifyCount + 1)

        Dim msg1 As String = ""

        msg1 = "変更設計申請開始の確認" & vbCrLf & vbCrLf
        msg1 &= "現在の物件ファイル" & vbCrLf & _root.ActiveDocument.FilePath & vbCrLf & vbCrLf
        msg1 &= "変更設計申請用ファイル" & vbCrLf & fileStr & vbCrLf & vbCrLf

        ' Button2 (No) is the default, so pressing Enter cancels. Any answer other than Yes leaves
        ' the document untouched.
        If MessageBox.Show(msg1 & "現在の物件ファイルから変更設計申請用のファイルを生成し、" & vbCrLf & "変更設計申請を開始します。" & vbCrLf & "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        '変更設計のデータに既に変更したものがある場合，基本設計にリセットする
        If _root.ActiveDocument.Properties.ModifyCount > 0 Then
            '変更されたグループのリスト
            Dim NewGAryList As List(Of WorkPageKeys) = New List(Of WorkPageKeys)

            ' Collects every work-page key listed by a modify room that still has a current room,
            ' without duplicates. Each affected document is then reset only once, even when
            ' several rooms changed the same item: two rooms both listing 住戸_防犯 give a single
            ' entry.
            For Each modifyRoom As Belsara.DocumentObjects.ModifyRoom In _root.ActiveDocument.ModifyRooms

                If modifyRoom.CurrentRoom IsNot Nothing AndAlso modifyRoom.ModifyItems.Count > 0 Then

                    For Each wpKey As WorkPageKeys In modifyRoom.ModifyItems
                        If NewGAryList.Contains(wpKey) = False Then
                            NewGAryList.Add(wpKey)
                        End If
                    Next wpKey
                End If
            Next modifyRoom

            '変更されたグループの状態を新規設計に戻す
            For Each NGKey As WorkPageKeys In NewGAryList
                ResetGroupStatus(NGKey)
            Next NGKey

            ' The groups are reset first, then the modify-room records and the change outline are
            ' emptied, so the next modification starts from the reset state. The evaluated unit
            ' count is rebuilt from the diagram's valid units.
            _root.ActiveDocument.ModifyRooms.Clear()

            _root.ActiveDocument.ApplicationChangeOutline.Clear()

            '評価対象戸数
            _root.ActiveDocument.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.評価対象戸数,
                                                              _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx.Count.ToString)
        End If
        ' Conversion runs on both paths, whether or not earlier modification data was reset above.
        _root.ActiveDocument.ConvertModifyDesignDocument()
        _root.ActiveDocument.FilePath = fileStr
        _root.ActiveDocument.Save()
        _root.ActiveDocument.Close()

        ' The document was closed above, so the window shows the newly saved modification file
        ' only after this reopen.
        OpenDocument(fileStr, False)

    End Sub

    ''' <summary>
    ''' Maps a work-page key to the unit document that holds its groups, and turns each group in
    ''' 変更設計 status back to 新規設計. Keys not listed leave doc as Nothing, and then nothing changes.
    ''' Both 住戸_光視_開口部 and 住戸_光視環境 resolve to UnitLightEnvironment, so either key resets the same
    ''' groups.
    ''' </summary>
    Private Sub ResetGroupStatus(ByVal wpKey As WorkPageKeys)
        Dim doc As GroupDocumentBase = Nothing
        Select Case wpKey
            Case WorkPageKeys.住戸_維持管理
                doc = _root.ActiveDocument.UnitMaintenance

            Case WorkPageKeys.住戸_温熱環境_断熱性能
                doc = _root.ActiveDocument.UnitThermalInsulation

            Case WorkPageKeys.住戸_温熱環境_一次エネ
                doc = _root.ActiveDocument.UnitThermalPrimaryEnergy

            Case WorkPageKeys.住戸_音_界壁
                doc = _root.ActiveDocument.UnitSoundWall

            Case WorkPageKeys.住戸_音_外壁開口部
                doc = _root.ActiveDocument.UnitSoundOpening

            Case WorkPageKeys.住戸_音_軽量床
                doc = _root.ActiveDocument.UnitSoundLightFloor

            Case WorkPageKeys.住戸_音_重量床
                doc = _root.ActiveDocument.UnitSoundHeavyFloor

            Case WorkPageKeys.住戸_火災_感知警報_自住戸
                doc = _root.ActiveDocument.UnitFireSensorAlarm

            Case WorkPageKeys.住戸_火災_感知警報_他住戸
                doc = _root.ActiveDocument.UnitFireSensorAlarmOther

            Case WorkPageKeys.住戸_火災_耐火等級
                doc = _root.ActiveDocument.UnitFireRank

            Case WorkPageKeys.住戸_火災_脱出対策
                doc = _root.ActiveDocument.UnitFireEscape

            Case WorkPageKeys.住戸_火災_排煙形式
                doc = _root.ActiveDocument.UnitFireSafetySmoke

            Case WorkPageKeys.住戸_火災_平面形状
                doc = _root.ActiveDocument.UnitFireSafetyShape

            Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                doc = _root.ActiveDocument.UnitAirFormaldehyde

            Case WorkPageKeys.住戸_空気_換気
                doc = _root.ActiveDocument.UnitAirVentilation

            Case WorkPageKeys.住戸_光視_開口部
                doc = _root.ActiveDocument.UnitLightEnvironment

            Case WorkPageKeys.住戸_光視環境
                doc = _root.ActiveDocument.UnitLightEnvironment

            Case WorkPageKeys.住戸_更新対策
                doc = _root.ActiveDocument.UnitRenewal

            Case WorkPageKeys.住戸_高齢者_共用
                doc = _root.ActiveDocument.UnitOldPersonCommon

            Case WorkPageKeys.住戸_高齢者_専用
                doc = _root.ActiveDocument.UnitOldPersonExclusive

            Case WorkPageKeys.住戸_防犯
                doc = _root.ActiveDocument.UnitSecurity
        End Select

        ' Exceptions raised while walking the groups are caught and dropped. A failure part-way
        ' leaves the earlier groups reset and the later ones unchanged.
        If doc IsNot Nothing AndAlso doc.Groups IsNot Nothing Then
            Try
                For Each group As Belsara.DocumentObjects.Group In doc.Groups
                    If group.Status = GroupCreationTypeKeys.変更設計 Then
                        'グループを新規設計に戻す
                        group.Status = GroupCreationTypeKeys.新規設計
                    End If
                Next group
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shows the application-document dialog for _root. No further action is taken here, whatever
    ''' result the dialog returns.
    ''' </summary>
    Private Sub _exportConstructionDocumentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim _constructionDocuments As New Belsara.DialogObjects.CreateApplicationDocumentDialog(_root)
        If _constructionDocuments.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If

    End Sub

    ''' <summary>
    ''' Only an OK result sets RoomDecided. The buttons and menu colours are refreshed after the
    ''' flag is set, so they reflect it.
    ''' </summary>
    Private Sub _modifyDisplayItemButton_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs)

        Dim dialog As New SelectDisplayItemDialog(_root)

        If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            '住戸選択完了フラグを立てる
            _root.ActiveDocument.Properties.RoomDecided = True

            RefreshButtonState()
            RefreshMenuButtonBackColor()
        End If

    End Sub

    ''' <summary>
    ''' 変更履歴ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _revisionHistoryButton_Click(sender As System.Object, e As System.EventArgs) Handles _revisionHistoryButton.Click

        If _root.ActiveDocument Is Nothing Then
            Exit Sub
        End If

        ' The wait cursor covers only the dialog's constructor. It is restored before ShowDialog,
        ' so the modal dialog does not appear with a busy cursor.
        Me.Cursor = Cursors.WaitCursor
        Dim frm As New RevisionHistoryDialog(_root)
        Me.Cursor = Cursors.Default
        frm.ShowDialog(Me)

        ' Buttons are refreshed once the dialog closes, whatever it returned.
        RefreshButtonState()
    End Sub

    ''' <summary>
    ''' Draws a two-pixel edge along the right side from Top to Bottom: white at Right-1 and dark
    ''' gray at Right-2.
    ''' </summary>
    Private Sub _informationPanePanel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        With e.Graphics
            'パネルの右側に線を引く（縁取り風に）
            .DrawLine(Pens.White, _informationPanePanel.Right - 1, _informationPanePanel.Top, _informationPanePanel.Right - 1, _informationPanePanel.Bottom)
            .DrawLine(Pens.DarkGray, _informationPanePanel.Right - 2, _informationPanePanel.Top, _informationPanePanel.Right - 2, _informationPanePanel.Bottom)
        End With
    End Sub

    ''' <summary>
    ''' Aligns the function panel's bottom with the project information group box's bottom, but
    ''' clamps it so it stays inside the pane. For example, with the box bottom at 400 and panel
    ''' height 120, Y is 280; if the pane is only 350 high, 280+120 exceeds it, so Y becomes 230.
    ''' The request-time panel is moved onto the design-mode panel's location.
    ''' </summary>
    Private Sub _informationPanePanel_Resize(sender As Object, e As System.EventArgs)
        Dim p As Point = _functionPanel.Location
        p.Y = _projectInformationGroupBox.Bottom - _functionPanel.Height
        If p.Y + _functionPanel.Height > _informationPanePanel.Height Then
            p.Y = _informationPanePanel.Height - _functionPanel.Height
        End If
        _functionPanel.Location = p

        Dim p2 As Point = _designModePanel.Location
        _requestTimeSelectPanel.Location = p2

    End Sub

    ''' <summary>
    ''' After an OK result the buttons are refreshed. If the active page belongs to the 住戸
    ''' container, the container is reinitialized for that page before the page itself refreshes, so
    ''' the page is rebuilt against the new selection.
    ''' </summary>
    Private Sub _menuEvaluationItemSelectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dialog As New UnitEvaluationItemSelectDialog(_root)

        If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            RefreshButtonState()
            RefreshMenuButtonBackColor()
            ' 住戸のページを開いていれば、選択に合わせて更新する
            If _root.ActiveWorkPage IsNot Nothing AndAlso _root.ActiveWorkPage.WorkPageForm.ContainerKey = WorkPageContainerKeys.住戸 Then
                _root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.住戸).ContainerForm.InitializeContainer(_root.ActiveWorkPage)
                _root.ActiveWorkPage.RefreshPage()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes the active document as application XML. A construction type and an apply date must be
    ''' set first; otherwise a message is shown and nothing is written.
    ''' </summary>
    Private Sub _outputXMLButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If _root.ActiveDocument Is Nothing Then
            Exit Sub
        End If

        If _root.ActiveDocument.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.None Then
            MessageBox.Show("申請情報が正しく入力されていません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _root.ActiveDocument.Properties.ApplyDate = "" Then
            MessageBox.Show("申請日を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim initialFileName As String = ""


        ' The suggested name is the subject name when the receipt number is blank or only spaces.
        ' Otherwise it is EA, the receipt number and a mode suffix. With receipt 123 this gives
        ' EA123SK for 新規, EA123HS_2 for 変更 with ModifyCount 2, EA123KN for 建設 and EA123HK_ for
        ' 変更建設. Any other mode leaves just EA123.
        Dim receiptNum As String = _root.ActiveDocument.Properties.ReceiptNumber
        'ファイル名
        'EA[受付番号]SK.xml
        If receiptNum.Trim.Length = 0 Then
            initialFileName = _documents.ActiveItem.Properties.SubjectName
        Else
            initialFileName &= "EA"
            initialFileName &= receiptNum
            Select Case _root.ActiveDocument.Properties.ProjectFileMode
                Case ProjectFileModeKeys.新規
                    initialFileName &= "SK"
                Case ProjectFileModeKeys.変更

                    initialFileName &= "HS_"
                    initialFileName &= _root.ActiveDocument.Properties.ModifyCount.ToString
                Case ProjectFileModeKeys.建設
                    initialFileName &= "KN"
                Case ProjectFileModeKeys.変更建設

                    initialFileName &= "HK_"
                    initialFileName &= ""
            End Select
        End If
        With _saveFileDialog

            ' The dialog starts in the active file's folder when it has a path, otherwise in the
            ' configured current folder.
            If _root.ActiveDocument IsNot Nothing AndAlso _root.ActiveDocument.FilePath.Length > 0 Then
                .InitialDirectory = System.IO.Path.GetDirectoryName(_root.ActiveDocument.FilePath)
            Else
                .InitialDirectory = _root.AppConfig.CurrentFolderPath
            End If

            .Filter = "申請用XMLファイル(*.xml)|*.xml"
            .DefaultExt = "xml"
            .AddExtension = True

            .FileName = initialFileName

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' An existing file is deleted before export. If the deletion fails, the error is
                ' shown and the handler exits without writing.
                If System.IO.File.Exists(.FileName) Then
                    Try
                        System.IO.File.Delete(.FileName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End If

                ' The output object builds the XML from _root and writes it to the chosen file
                ' name.
                Dim op As New Belsara.DocumentObjects.OutputXmlDocument(_root)
                op.outputXmlFile(.FileName)

                op = Nothing

                Dim outputPath As String = System.IO.Path.GetDirectoryName(.FileName)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Import is refused for evaluated documents. The file dialog starts in the active file's
    ''' folder only when that file exists. After OK, the main window state is refreshed whether or
    ''' not the import succeeded, because ImportDesignDocument reports its own errors.
    ''' </summary>
    Private Sub _importDesignDocumentButton_Click(sender As System.Object, e As System.EventArgs)
        If _root.ActiveDocument Is Nothing Then
            Exit Sub
        End If

        '評価済みの場合には取り込みを許可しない
        If (_root.ActiveDocument IsNot Nothing AndAlso _root.ActiveDocument.Properties.Evaluated = True) Then
            MessageBox.Show("評価済みの物件データにはインポートできません。" & vbCrLf & "評価済みを解除してから再度インポートしてください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Dim dialog As New OpenFileDialog

        If IO.File.Exists(_root.ActiveDocument.FilePath) Then
            dialog.InitialDirectory = IO.Path.GetDirectoryName(_root.ActiveDocument.FilePath)
        End If

        If dialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ImportDesignDocument(dialog.FileName)
            RefreshMainWindowState(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Opens the chosen file as a second document in _root.Documents and accepts only a 新規 file.
    ''' After confirmation, it copies that file's design content into the active document. Units and
    ''' sections recorded as changed by modification design keep their current content; everything
    ''' else is replaced from the imported file. Errors during the copy are shown in a message
    ''' rather than thrown.
    ''' </summary>
    Private Sub ImportDesignDocument(ByVal fileName As String)
        Dim tmpDoc As Document = Nothing
        Try
            ' The temporary document's file lock is released right after it is opened; the
            ' document is only read from below.
            tmpDoc = _root.Documents.Add
            tmpDoc.Open(fileName)
            tmpDoc.UnLockDocumentFile()
        Catch ex As Exception
            MessageBox.Show("設計評価の物件ファイル読み込み中にエラーが発生しました。" & vbCrLf & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' Changed, construction and changed-construction files are rejected here, so only a
        ' design-evaluation file is ever copied.
        If tmpDoc.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
            MessageBox.Show("設計評価の物件ファイルを指定してください。" & vbCrLf & vbCrLf & "※変更設計、建設、変更建設の物件ファイルはインポートできません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim msg As String = "設計評価物件ファイルの設計内容をインポートしますか?"
        msg &= vbCrLf & "※この機能では設計内容のみをインポート対象とし住戸構成図はインポートしません。"
        msg &= vbCrLf & "　住戸構成が変更されている場合等には設計評価データが正しくインポートされない可能性があります。"
        msg &= vbCrLf & "　念のため、変更設計の物件ファイルをバックアップしておくことをお勧めします。"
        ' Cancel is the default button; anything but OK aborts before any data is copied.
        If MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
            Exit Sub
        End If


        Try

            ' The first modify room's ModifyItems decide the building-level copies. A section is
            ' replaced from the imported file only when its key is absent. The single structure
            ' key controls all three structure sections together.
            Dim modRoom As ModifyRoom = _root.ActiveDocument.ModifyRooms.First

            If modRoom IsNot Nothing Then
                '住棟の設計内容をコピーする。
                If modRoom.ModifyItems.Contains(WorkPageKeys.住棟_構造) = False Then
                    _root.ActiveDocument.BuildingStructureReinforceConcrete.Import(tmpDoc.BuildingStructureReinforceConcrete)
                    _root.ActiveDocument.BuildingStructureSteel.Import(tmpDoc.BuildingStructureSteel)
                    _root.ActiveDocument.BuildingStructureWooden.Import(tmpDoc.BuildingStructureWooden)
                End If

                If modRoom.ModifyItems.Contains(WorkPageKeys.住棟_火災_耐火等級) = False Then
                    _root.ActiveDocument.BuildingFire.Import(tmpDoc.BuildingFire)
                End If

                If modRoom.ModifyItems.Contains(WorkPageKeys.住棟_劣化の軽減) = False Then
                    _root.ActiveDocument.BuildingDeterioration.Import(tmpDoc.BuildingDeterioration)
                End If

                If modRoom.ModifyItems.Contains(WorkPageKeys.住棟_維持管理) = False Then
                    _root.ActiveDocument.BuildingMaintenance.Import(tmpDoc.BuildingMaintenance)
                End If

                If modRoom.ModifyItems.Contains(WorkPageKeys.住棟_更新対策) = False Then
                    _root.ActiveDocument.BuildingRenewal.Import(tmpDoc.BuildingRenewal)
                End If

            End If

            ' Each unit document is handled in four steps. Its modification groups and rooms are
            ' recorded first, then its groups are cleared. Next they are re-created from the
            ' imported file without those rooms, and finally copies of the recorded groups are
            ' appended.
            For Each unitDocument As GroupDocumentBase In _root.ActiveDocument.UnitDocuments.Values
                Dim newUnitGroup As List(Of Belsara.DocumentObjects.Group) = New List(Of Belsara.DocumentObjects.Group)
                Dim newUnitRooms As List(Of DiagramRoom) = New List(Of DiagramRoom)

                Dim unitRenewalDocuments As List(Of Dictionary(Of DocumentUnitRenewalKeys, String)) = Nothing
                ' For 住戸_更新対策 the current design contents are backed up before the groups are
                ' cleared, so they can be re-added after the import below.
                If unitDocument.DisplayItemKey = WorkPageKeys.住戸_更新対策 Then
                    unitRenewalDocuments = New List(Of Dictionary(Of DocumentUnitRenewalKeys, String))
                    BackupModifyRegisteredDesignDocument(CType(unitDocument, DocumentUnitRenewal), unitRenewalDocuments)

                End If


                For Each unitGroup As Belsara.DocumentObjects.Group In unitDocument.Groups

                    ' isFirst adds a group to newUnitGroup at most once, at its first changed room
                    ' not yet recorded. Later changed rooms only extend newUnitRooms. For example,
                    ' group A with changed rooms 101 and 102 adds A once and both rooms. A later
                    ' group B whose only changed room is 101 adds nothing.
                    Dim isFirst As Boolean = True
                    For Each item As DiagramRoom In unitGroup.UnitList

                        ' modRoom is reused here and now holds the modify room for this unit, or
                        ' Nothing when the unit has none.
                        modRoom = _root.ActiveDocument.ModifyRooms.TryCurrentRoomItem(item)


                        If modRoom IsNot Nothing AndAlso _
                           modRoom.ModifyItems.Contains(unitDocument.DisplayItemKey) = True Then   '部分的に変更設計の住戸がある可能性がある


                            If newUnitRooms.Contains(item) = False Then
                                If isFirst = True Then
                                    newUnitGroup.Add(unitGroup)
                                    isFirst = False
                                End If
                                newUnitRooms.Add(item)
                            End If

                        End If

                    Next item
                Next unitGroup


                '元々変更設計が含まれていない住戸をコピーしておく
                unitDocument.Groups.Clear()

                ' Imported groups are marked non-editable and copied into new groups of the active
                ' document. Every room kept from modification design is then stripped from them,
                ' so no room appears twice.
                For Each unitGroup As Belsara.DocumentObjects.Group In tmpDoc.UnitDocuments.Item(unitDocument.DisplayItemKey).Groups
                    unitGroup.Editable = False
                    Dim newGr As Belsara.DocumentObjects.Group = unitDocument.Groups.Add
                    newGr.Import(unitGroup)
                    Dim checkAgein As Boolean = False
                    ' Removing from UnitList inside For Each would break the enumeration, so each
                    ' pass removes one matching room, exits and rescans until a pass removes
                    ' nothing. Rooms 101, 102 and 103, with 101 and 103 kept, take three passes.
                    Do
                        checkAgein = False
                        For Each item As DiagramRoom In newGr.UnitList
                            If newUnitRooms.Contains(item) Then
                                newGr.UnitList.Remove(item)
                                checkAgein = True
                                Exit For
                            End If
                        Next item
                    Loop While checkAgein = True
                Next unitGroup

                ' For 更新対策, the imported document's values are loaded, data for the modification
                ' rooms is removed, and then the backed-up design contents are appended after the
                ' remaining count.
                If unitDocument.DisplayItemKey = WorkPageKeys.住戸_更新対策 Then
                    Dim unitRnov As DocumentUnitRenewal = CType(unitDocument, DocumentUnitRenewal)
                    '元々変更設計が含まれていない住戸をコピーしておく
                    unitRnov.Import(CType(tmpDoc.UnitDocuments.Item(unitDocument.DisplayItemKey), SimpleDocumentBase))

                    'コピーされたグループから、モディファイルームの住戸外を排除
                    RemoveModifyRoomKeyFromUnitRenewalDocument(unitRnov, newUnitRooms)

                    '削除してできた設計内容を必要数確保する
                    Dim reqDoc As Integer = unitRnov.GetIntValue(DocumentUnitRenewalKeys.設計内容数)
                    ' Each backup becomes a new design-content slot. reqDoc is incremented and the
                    ' slot index is reqDoc-1. Each key's integer value modulo 200 is passed to
                    ' GetDataKey with that index, and keys already present are not overwritten.
                    ' With 設計内容数 3 and two backups, they land at indexes 3 and 4, and the count
                    ' becomes 5.
                    For Each udic As Dictionary(Of DocumentUnitRenewalKeys, String) In unitRenewalDocuments
                        reqDoc += 1
                        For Each kvp As KeyValuePair(Of DocumentUnitRenewalKeys, String) In udic
                            Dim keyNum As Integer = CType(kvp.Key, Integer) Mod 200
                            Dim newKey As DocumentUnitRenewalKeys = unitRnov.GetDataKey(reqDoc - 1, CType(keyNum, DocumentUnitRenewalKeys), 0)
                            If unitDocument.DataDictionary.ContainsKey(newKey) = False Then
                                unitDocument.DataDictionary.Add(newKey, kvp.Value)
                            End If
                        Next kvp

                    Next udic
                    unitRnov.SetValue(DocumentUnitRenewalKeys.設計内容数, reqDoc.ToString)
                End If


                '更新された住戸を貼り付ける、
                For Each newGroup As Belsara.DocumentObjects.Group In newUnitGroup
                    ' Recorded modification groups are appended after the imported ones, each as a
                    ' new group importing the original's content and rooms.
                    Dim unitGr As Belsara.DocumentObjects.Group = unitDocument.Groups.Add
                    unitGr.Import(newGroup)


                    ' For light environment and both floor sound documents, the new group is
                    ' activated before its type value is read and written. The value becomes the
                    ' plan type name of the first unit whose name differs from the stored one; if
                    ' every unit matches, the value is kept.
                    Select Case unitDocument.DisplayItemKey
                        Case WorkPageKeys.住戸_光視環境
                            unitGr.Activate()
                            Dim doc As DocumentUnitLightEnvironment = CType(unitDocument, DocumentUnitLightEnvironment)
                            Dim orgVal As String = doc.GetValue(DocumentUnitLightEnvironmentKeys.Offset)
                            For Each myUnit As DiagramRoom In unitGr.UnitList
                                If myUnit.PlanTypeName <> orgVal Then
                                    doc.SetValue(DocumentUnitLightEnvironmentKeys.Offset, myUnit.PlanTypeName)
                                    Exit For
                                End If
                            Next myUnit
                        Case WorkPageKeys.住戸_音_重量床
                            unitGr.Activate()
                            Dim doc As DocumentUnitSoundHeavyFloor = CType(unitDocument, DocumentUnitSoundHeavyFloor)
                            Dim orgVal As String = doc.GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)
                            For Each myUnit As DiagramRoom In unitGr.UnitList
                                If myUnit.PlanTypeName <> orgVal Then
                                    doc.SetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名, myUnit.PlanTypeName)
                                    Exit For
                                End If
                            Next myUnit
                        Case WorkPageKeys.住戸_音_軽量床
                            unitGr.Activate()
                            Dim doc As DocumentUnitSoundLightFloor = CType(unitDocument, DocumentUnitSoundLightFloor)
                            Dim orgVal As String = doc.GetValue(DocumentUnitSoundLightFloorKeys.設計タイプ名)
                            For Each myUnit As DiagramRoom In unitGr.UnitList
                                If myUnit.PlanTypeName <> orgVal Then
                                    doc.SetValue(DocumentUnitSoundLightFloorKeys.設計タイプ名, myUnit.PlanTypeName)
                                    Exit For
                                End If
                            Next myUnit
                        Case Else

                    End Select
                Next newGroup

            Next unitDocument


            ' The last self-evaluation tables are always copied. The sub tables are copied only
            ' when the imported file has them.
            _root.ActiveDocument.LastSelfEvaluationTableBuilding.Import(tmpDoc.LastSelfEvaluationTableBuilding)
            _root.ActiveDocument.LastSelfEvaluationTables.Import(tmpDoc.LastSelfEvaluationTables)

            '横長住戸があれば、それもインポートする。
            If tmpDoc.SubLastSelfEvaluationTableBuilding IsNot Nothing Then
                _root.ActiveDocument.SubLastSelfEvaluationTableBuilding.Import(tmpDoc.SubLastSelfEvaluationTableBuilding)
            End If

            If tmpDoc.SubLastSelfEvaluationTables IsNot Nothing Then
                _root.ActiveDocument.SubLastSelfEvaluationTables.Import(tmpDoc.SubLastSelfEvaluationTables)
            End If

            MessageBox.Show("設計評価の設計内容取り込み処理が終了しました。" & vbCrLf & "正しく取り込まれているかご確認ください。" & vbCrLf & vbCrLf & "設計内容は「設計内容の確認・変更」からグループ分類図の住戸を選択し確認、4-4更新対策（住戸専用部）は住戸選択ボタンを押下して確認してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("設計評価の物件ファイル読込中にエラーが発生しました。" & vbCrLf & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region
End Class
End Namespace
