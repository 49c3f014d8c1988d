' Holds the document's room-change entries and answers questions across all of them. It gives
' counts of entries for ledger output, says whether any entry touches a work page or assessment
' item, picks the work page command to open first, and finds entries by current room or by link
' chain. Loading and Sort both end in RefreshRelations, which turns each entry's RelationInfo key
' list into object links, so it must run only after every entry is present. Sort reorders entries
' into backup-layout order, and every later scan sees that order.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports ZALLALOR

Namespace Belsara.DocumentObjects
    Public Class ModifyRoomCollection
        Inherits DocumentDataCountKeyCollectionBase(Of ModifyRoomCollection, ModifyRoom)

        Public Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        ''' <summary>
        ''' The base loads every entry first; relations are resolved afterwards because an entry may
        ''' refer to one stored later in the XML.
        ''' </summary>
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)

            RefreshRelations()
        End Sub

        ''' <summary>維持管理対象となる住戸の数</summary>
        ''' <value>数量</value>
        ''' <returns>数量</returns>
        ''' <remarks>PreviousRoomまたはCurrentRoomが設定され、ステータスが削除、分割による削除、結合による削除、通常、住戸番号変更の場合に数える</remarks>
        Public ReadOnly Property Quantity As Integer
            Get
                ' An entry counts only if it has a PreviousRoom or a CurrentRoom and its status is
                ' 削除, 分割による削除, 結合による削除, 通常 or 住戸番号変更; the two addition statuses never count here.
                ' Example: one 削除 entry with a PreviousRoom plus one 結合による追加 entry give 1.
                Quantity = 0
                For Each tModifyRoom As ModifyRoom In Me
                    If (tModifyRoom.PreviousRoom IsNot Nothing Or tModifyRoom.CurrentRoom IsNot Nothing) Then
                        Select Case tModifyRoom.Status
                            Case ModifyRoomStatusKeys.結合による削除, ModifyRoomStatusKeys.分割による削除, ModifyRoomStatusKeys.削除
                                Quantity += 1
                            Case ModifyRoomStatusKeys.通常, ModifyRoomStatusKeys.住戸番号変更
                                Quantity += 1
                        End Select
                    End If
                Next
            End Get
        End Property


        Public ReadOnly Property ValidUnits As Integer
            Get
                ' Counts by status alone, without checking room links, using the same four
                ' statuses as ModifyRoom.IsValid. For the example above it also gives 1, but from
                ' the addition entry.
                ValidUnits = 0
                For Each tModifyRoom As ModifyRoom In Me
                    If (tModifyRoom.Status = ModifyRoomStatusKeys.通常 Or _
                        tModifyRoom.Status = ModifyRoomStatusKeys.結合による追加 Or _
                        tModifyRoom.Status = ModifyRoomStatusKeys.分割による追加 Or _
                        tModifyRoom.Status = ModifyRoomStatusKeys.住戸番号変更) Then
                        ValidUnits += 1
                    End If
                Next
            End Get
        End Property

        ''' <summary>
        ''' Each entry's list is cleared before it is rebuilt, so repeated calls never duplicate
        ''' links. Keys in RelationInfo that are not in this collection are dropped. Lists are
        ''' rebuilt only from RelationInfo, which LoadXml sets, so any links made in memory
        ''' afterwards are replaced by the loaded ones.
        ''' </summary>
        Public Sub RefreshRelations()
            Dim aryRelations As String()
            Dim relationValue As Integer
            Dim relationString As String

            For Each tModifyRoom As ModifyRoom In Me
                tModifyRoom.RelatedModifyRooms.Clear()
                If (tModifyRoom.RelationInfo.Length > 0) Then
                    aryRelations = tModifyRoom.RelationInfo.Split(","c)
                    For Each relationString In aryRelations
                        ' Each piece must be numeric for CInt; LoadXml builds RelationInfo from
                        ' integers, so loaded data meets this.
                        relationValue = CInt(relationString)
                        If (Contains(relationValue)) Then
                            tModifyRoom.RelatedModifyRooms.Add(Me.Item(relationValue))
                        End If
                    Next
                End If
            Next
        End Sub

        ''' <summary>住戸リストの中に項目を持っている住戸があるかを返す</summary>
        ''' <param name="key">対象の項目</param>
        ''' <returns>対象項目を含む住戸があればTrue</returns>
        Public Overloads Function Contains(ByVal key As WorkPageKeys) As Boolean
            ' Returns False for an empty collection and stops at the first entry whose ModifyItems
            ' holds key.
            Contains = False
            For Each tRoom As ModifyRoom In Me
                If (tRoom.ModifyItems.Contains(key)) Then
                    Contains = True
                    Exit For
                End If
            Next
        End Function

        ''' <summary>住戸リストのなかに性能項目を含む住戸がある場合Trueを返す</summary>
        ''' <param name="key">性能項目</param>
        ''' <param name="isBuilding">住棟の場合True</param>
        Public Overloads Function Contains(ByVal key As AssessItemKeys, Optional ByVal isBuilding As Boolean = False) As Boolean
            Contains = False
            ' For buildings, five assessment items each map to one building work page; any other
            ' key leaves wpKey at None and the result stays False.
            If (isBuilding) Then
                Dim wpKey As WorkPageKeys = WorkPageKeys.None
                Select Case key
                    Case AssessItemKeys.構造の安定
                        wpKey = WorkPageKeys.住棟_構造
                    Case AssessItemKeys.火災時の安全
                        wpKey = WorkPageKeys.住棟_火災_耐火等級
                    Case AssessItemKeys.維持管理
                        wpKey = WorkPageKeys.住棟_維持管理
                    Case AssessItemKeys.更新対策
                        wpKey = WorkPageKeys.住棟_更新対策
                    Case AssessItemKeys.劣化の軽減
                        wpKey = WorkPageKeys.住棟_劣化の軽減
                End Select
                If (wpKey <> WorkPageKeys.None) Then
                    If (Contains(wpKey)) Then
                        Contains = True
                    End If
                End If
            Else
                ' For units, each item maps to a group of unit work pages, and any one page held
                ' by any entry is enough. Example: 温熱環境 is True if some entry holds 住戸_温熱環境_一次エネ.
                ' Items without a Case, such as 構造の安定 or 長期使用構造等, give False.
                Select Case key
                    Case AssessItemKeys.火災時の安全
                        If (Me.Contains(WorkPageKeys.住戸_火災_感知警報_自住戸) OrElse _
                            Me.Contains(WorkPageKeys.住戸_火災_感知警報_他住戸) OrElse _
                            Me.Contains(WorkPageKeys.住戸_火災_排煙形式) OrElse _
                            Me.Contains(WorkPageKeys.住戸_火災_平面形状) OrElse _
                            Me.Contains(WorkPageKeys.住戸_火災_脱出対策) OrElse _
                            Me.Contains(WorkPageKeys.住戸_火災_耐火等級)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.維持管理
                        If (Me.Contains(WorkPageKeys.住戸_維持管理)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.更新対策
                        If (Me.Contains(WorkPageKeys.住戸_更新対策)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.温熱環境
                        If (Me.Contains(WorkPageKeys.住戸_温熱環境_断熱性能) OrElse _
                            Me.Contains(WorkPageKeys.住戸_温熱環境_一次エネ)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.空気環境
                        If (Me.Contains(WorkPageKeys.住戸_空気_ホルムアルデヒド) OrElse _
                            Me.Contains(WorkPageKeys.住戸_空気_換気)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.光視環境
                        If (Me.Contains(WorkPageKeys.住戸_光視環境)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.音環境
                        If (Me.Contains(WorkPageKeys.住戸_音_重量床) OrElse _
                            Me.Contains(WorkPageKeys.住戸_音_軽量床) OrElse _
                            Me.Contains(WorkPageKeys.住戸_音_界壁) OrElse _
                            Me.Contains(WorkPageKeys.住戸_音_外壁開口部)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.高齢者_専用
                        If (Me.Contains(WorkPageKeys.住戸_高齢者_専用)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.高齢者_共用
                        If (Me.Contains(WorkPageKeys.住戸_高齢者_共用)) Then
                            Contains = True
                        End If
                    Case AssessItemKeys.防犯
                        If (Me.Contains(WorkPageKeys.住戸_防犯)) Then
                            Contains = True
                        End If
                End Select
            End If
        End Function

        Public Function GetFirstValidWorkPageCommand(ByVal key As AssessItemKeys) As CommandObjects.WorkPageCommand
            ' Returns Nothing without looking at any entry while the active document is in 変更, 建設
            ' or 変更建設 mode and RoomDecided is False. The test uses Root.ActiveDocument, not this
            ' collection's Document.
            GetFirstValidWorkPageCommand = Nothing

            If (Root.ActiveDocument IsNot Nothing AndAlso _
                (Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Or _
                 Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _
                 Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設) AndAlso _
                Not Root.ActiveDocument.Properties.RoomDecided) Then
                Exit Function
            End If
            ' Within each item, work pages are tried in a fixed order, and the first one held by
            ' any entry wins. Example: if entries hold both 住戸_火災_排煙形式 and 住戸_火災_耐火等級, 火災時の安全
            ' gives Unit_FireSafetySmoke. An item with no match, or with no Case, gives Nothing.
            Select Case key
                Case AssessItemKeys.火災時の安全
                    If (Me.Contains(WorkPageKeys.住戸_火災_感知警報_自住戸)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireAlarm
                    ElseIf (Me.Contains(WorkPageKeys.住戸_火災_感知警報_他住戸)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireAlarmOther
                    ElseIf (Me.Contains(WorkPageKeys.住戸_火災_排煙形式)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireSafetySmoke
                    ElseIf (Me.Contains(WorkPageKeys.住戸_火災_平面形状)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireSafetyShape
                    ElseIf (Me.Contains(WorkPageKeys.住戸_火災_脱出対策)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireEscape
                    ElseIf (Me.Contains(WorkPageKeys.住戸_火災_耐火等級)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_FireRank
                    End If
                Case AssessItemKeys.維持管理
                    If (Me.Contains(WorkPageKeys.住戸_維持管理)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_Maintenance
                    End If
                Case AssessItemKeys.更新対策
                    If (Me.Contains(WorkPageKeys.住戸_更新対策)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_Renewal
                    End If
                Case AssessItemKeys.温熱環境
                    If (Me.Contains(WorkPageKeys.住戸_温熱環境_断熱性能)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_ThermalEnergySavingRank
                    ElseIf (Me.Contains(WorkPageKeys.住戸_温熱環境_一次エネ)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_ThermalPrimaryEnergyRank
                    End If
                Case AssessItemKeys.空気環境
                    If (Me.Contains(WorkPageKeys.住戸_空気_ホルムアルデヒド)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_AirFormaldehyde
                    ElseIf (Me.Contains(WorkPageKeys.住戸_空気_換気)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_AirVentilation
                    End If
                Case AssessItemKeys.光視環境
                    If (Me.Contains(WorkPageKeys.住戸_光視環境)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_LightEnvironment
                    End If
                Case AssessItemKeys.音環境
                    If (Me.Contains(WorkPageKeys.住戸_音_重量床)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_SoundHeavyFloor
                    ElseIf (Me.Contains(WorkPageKeys.住戸_音_軽量床)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_SoundLightFloor
                    ElseIf (Me.Contains(WorkPageKeys.住戸_音_界壁)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_SoundWallAndWall
                    ElseIf (Me.Contains(WorkPageKeys.住戸_音_外壁開口部)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_SoundWallAndOpening
                    End If
                Case AssessItemKeys.高齢者_専用
                    If (Me.Contains(WorkPageKeys.住戸_高齢者_専用)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_OldPersonExclusive
                    End If
                Case AssessItemKeys.高齢者_共用
                    If (Me.Contains(WorkPageKeys.住戸_高齢者_共用)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_OldPersonCommon
                    End If
                Case AssessItemKeys.防犯
                    If (Me.Contains(WorkPageKeys.住戸_防犯)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.Unit_Security
                    End If
                ' This item has a branch here but none in Contains(AssessItemKeys), so that
                ' overload returns False for it even when this method finds a command.
                Case AssessItemKeys.長期使用構造等
                    If (Me.Contains(WorkPageKeys.長期_構造躯体等劣化)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Deterioration
                    ElseIf (Me.Contains(WorkPageKeys.長期_耐震性)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Earthquake
                    ElseIf (Me.Contains(WorkPageKeys.長期_可変性)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Variability
                    ElseIf (Me.Contains(WorkPageKeys.長期_維持管理)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Maintenance
                    ElseIf (Me.Contains(WorkPageKeys.長期_高齢者)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_OldPerson
                    ElseIf (Me.Contains(WorkPageKeys.長期_省エネ)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Eco
                    ElseIf (Me.Contains(WorkPageKeys.長期_認定申請書)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_Application
                    ElseIf (Me.Contains(WorkPageKeys.長期_設計内容説明書行政用)) Then
                        GetFirstValidWorkPageCommand = Root.Commands.LongTerm_ForGovernment
                    End If
            End Select
        End Function

        ''' <summary>
        ''' Climbs the links upward. It finds the first entry listing room among its
        ''' RelatedModifyRooms and returns it if it has a PreviousRoom; otherwise it repeats from
        ''' that entry. Unlike ModifyRoom.GetOriginalPreviousRoom, it returns the entry rather than
        ''' the room and ignores room's own PreviousRoom. Example: A has a PreviousRoom and lists B,
        ''' and B lists C; passing C returns A.
        ''' </summary>
        Public Function FindRefModifyRoom(ByVal room As ModifyRoom) As ModifyRoom
            For Each mr As ModifyRoom In Me
                If (mr.RelatedModifyRooms.Contains(room)) Then
                    If (mr.PreviousRoom IsNot Nothing) Then
                        Return mr
                    Else
                        Return FindRefModifyRoom(mr)
                    End If
                End If
            Next
            ' Reached only when no entry lists room; a parent without a PreviousRoom returns
            ' whatever its own search gives, without trying other parents.
            Return Nothing
        End Function
        ''' <summary>インスタンスがすでに作成されているものの中から現在のものを検索する</summary>
        ''' <returns>見つかればModifyRoom</returns>
        Public Function TryCurrentRoomItem(ByVal currentRoom As DiagramRoom) As ModifyRoom
            ' Matches by reference, not by key, so only the same DiagramRoom object is found;
            ' passing Nothing returns the first entry that has no CurrentRoom.
            TryCurrentRoomItem = Nothing
            For Each t As ModifyRoom In Me
                If (t.CurrentRoom Is currentRoom) Then
                    Return t
                End If
            Next
        End Function

        ''' <summary>異動リストの中から新住戸から履歴住戸の異動を示すインスタンスを検索する</summary>
        ''' <param name="roomKey">新住戸テーブルのRoomKey</param>
        ''' <returns>新住戸から異動を起こした履歴住戸のインスタンス</returns>
        Public Function FindRoomItem(ByVal roomKey As Integer) As ModifyRoom
            ' Matches on CurrentRoom.Key and skips entries with no CurrentRoom; the first match in
            ' collection order wins.
            FindRoomItem = Nothing
            For Each t As ModifyRoom In Me
                If (t.CurrentRoom IsNot Nothing AndAlso t.CurrentRoom.Key = roomKey) Then
                    Return t
                End If
            Next
        End Function

        ''' <summary>台帳印字等のためにインスタンスを履歴住戸の順に並べる</summary>
        Public Sub Sort()
            ' Entries without a PreviousRoom stay at the front in their original relative order,
            ' and entries with one are taken out and re-added after them. Example: A has no
            ' PreviousRoom, B's is R2 and C's is R1; with backup order R1, R2 the result is A, C,
            ' B.
            Dim listFrom As New List(Of ModifyRoom)
            Dim i As Integer

            i = 0
            ' Count is re-read on each pass, and i stays put after RemoveAt because the following
            ' entry shifts into slot i.
            Do While i <= Count - 1
                Dim mr As ModifyRoom = ItemAt(i)
                If (mr.PreviousRoom IsNot Nothing) Then
                    listFrom.Add(mr)
                    RemoveAt(i)
                Else
                    i += 1
                End If

            Loop

            Dim tm As ModifyRoom
            ' Entries are re-added in backup layout order, one per room: the first entry whose
            ' PreviousRoom is that room. Entries left unmatched are appended at the end.
            For Each dr As DiagramRoom In Document.BackupDiagramRoot.Rooms.ToValidUnitsEx
                tm = Nothing
                For Each t As ModifyRoom In listFrom
                    If (t.PreviousRoom Is dr) Then
                        Add(t)
                        tm = t
                        Exit For
                    End If
                Next
                If (tm IsNot Nothing) Then
                    listFrom.Remove(tm)
                End If
            Next
            For Each t As ModifyRoom In listFrom
                Add(t)
            Next
            ' Once the order is final, each entry's links are rebuilt from its RelationInfo.
            RefreshRelations()
        End Sub
    End Class
End Namespace
