' Manages a document's changes of project file mode and the pruning of data that follows from
' changes in evaluation item selections. ConvertModifyDesignDocument raises the modify count,
' locks every group and snapshots the current sections into the backup fields.
' ConvertConstructionDocument resets the mode state, keeps a few building-outline values and then
' calls ClearDiagramAndDesign, which wipes design data, calls ClearLongTerm and empties most
' backups. The Refresh methods drop stored unit and building data whose evaluation items are no
' longer selected, and the Check and Get methods read or translate those selection states for
' callers.
Option Strict On

Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports ZALLALOR

Namespace Belsara.DocumentObjects

    Partial Public Class Document
        Inherits CountKeyObjectItemBase(Of Documents, Document)

#Region "Subクラス"

        ''' <summary>
        ''' Fixed names and values that identify saved data: a root name, an ID name and value pair,
        ''' and a version name and value pair. It holds only shared read-only fields.
        ''' </summary>
        Protected NotInheritable Class FileTypes
            Public Shared ReadOnly RootName As String = "Document"
            Public Shared ReadOnly IDName As String = "DataID"
            Public Shared ReadOnly ID As String = "ZALLALOR"
            Public Shared ReadOnly VersionName As String = "DataVersion"

            ''' <summary>
            ''' Taken from Document.Version_2_00_0000, so data written with these identifiers
            ''' carries that document version.
            ''' </summary>
            Public Shared ReadOnly Version As String = Document.Version_2_00_0000

            ''' <summary>
            ''' The private constructor stops instances from being created, so the class is used
            ''' only through its shared fields.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class

#End Region

        ''' <summary>
        ''' Builds a sibling file path in the same folder as the current file, named after the
        ''' subject name, with a suffix for either a modify-construction round or a construction
        ''' evaluation. It returns an empty string when no usable file path is set.
        ''' </summary>
        Public Function GetConstructionFileName(ByVal isModify As Boolean, Optional ByVal number As Integer = -1) As String
            Dim strFilePath As String = ""
            ' -1 is the "not given" marker, so both omitting number and passing -1 use the stored
            ' modify-construction count.
            If number = -1 Then number = Me._properties.ModifyConstrunctionCount
            ' A path no longer than the default extension cannot hold a real file name plus
            ' extension, so the method skips building a path and returns the empty string set
            ' above.
            If Me._filePath.Length > DefaultFileExtension.Length Then
                Dim directoryPath As String
                Dim fname As String
                directoryPath = System.IO.Path.GetDirectoryName(Me._filePath)
                fname = Me._properties.SubjectName
                ' An empty subject name falls back to "無題" so the result never starts with a bare
                ' underscore.
                If fname.Length = 0 Then fname = "無題"
                strFilePath = System.IO.Path.Combine(directoryPath, fname)
                If isModify Then
                    ' Worked example: with the file in folder dir, subject A and number 2, the
                    ' result is dir\A_変更建設2回目 followed by DefaultFileExtension. With isModify
                    ' False the number is ignored.
                    strFilePath = strFilePath & "_変更建設" & number.ToString & "回目" & DefaultFileExtension
                Else
                    strFilePath = strFilePath & "_建設評価" & DefaultFileExtension
                End If
            End If
            ' Callers must check for an empty string, because that is what comes back when
            ' _filePath was too short.
            Return strFilePath
        End Function

        '変更図面作成
        Public Sub ConvertModifyDesignDocument()

            ' Turns the document into a modification design. It bumps the modify count, switches
            ' the mode to 変更, clears evaluation, receipt, rater and room-decided state, locks
            ' every group, empties revision histories and then snapshots the sections into the
            ' backup fields.
            Properties.IncrementModifyCount()
            Properties.ProjectFileMode = ProjectFileModeKeys.変更
            Properties.Evaluated = False
            Properties.ReceiptDate = DateTime.MinValue
            Properties.RaterName = ""
            Properties.RoomDecided = False
            Properties.ModifyConstructionApplicationImported = False

            ' Every group in every unit document is made non-editable, so existing groups are
            ' locked in the modified document.
            For Each groupDocument As GroupDocumentBase In Me._unitDocuments.Values
                For Each grp As Group In groupDocument.Groups
                    grp.Editable = False
                Next
            Next

            ' The histories are cleared through the RevisionHistories property rather than
            ' replaced, so any holder of that collection sees it emptied.
            Dim histories = Me.RevisionHistories
            '対象のリビジョンはクリア
            histories.Clear()

            'バックアップリストに登録
            Me._backupProperties.Import(Me._properties)
            ' These imports run after the property resets above. As a result, the properties
            ' backup already holds the new 変更 mode and the cleared evaluation fields, not the
            ' values from before the call.
            Me._backupApplicationChangeOutline.Import(Me._applicationChangeOutline)
            Me._backupApplicationSummary.Import(Me._applicationSummary)
            Me._backupApplicationBuilding.Import(Me._applicationBuilding)
            Me._backupDiagramRoot.Import(Me._diagramRoot)
            Me._backupSelfEvaluationTableBuilding.Import(Me._selfEvaluationTableBuilding)
            Me._backupSelfEvaluationTables.Import(Me._selfEvaluationTables)
        End Sub

        '建設図面作成
        Public Sub ConvertConstructionDocument(Optional ByVal modifyConstructionFlg As Boolean = False, Optional ByVal useCurrentFile As Boolean = False)
            ' With modifyConstructionFlg the count is cleared and then incremented, so it always
            ' ends at 1 and the mode becomes 変更建設. Otherwise the mode is 建設 and the count is left
            ' alone.
            If modifyConstructionFlg Then
                Properties.ClearModifyConstructionCount()
                Properties.IncrementModifyConstructionCount()
                Properties.ProjectFileMode = ProjectFileModeKeys.変更建設
            Else
                Properties.ProjectFileMode = ProjectFileModeKeys.建設
            End If

            ' Evaluation and room-decided state are reset in both modes, so evaluation must be
            ' redone after conversion.
            Properties.Evaluated = False
            '２－４　概要作成対象建物戸数の設定
            Properties.RoomDecided = False

            '２－５　共同住宅　建築概要
            Dim uses As New List(Of DocumentApplicationBuildingKeys)
            ' These eight building-outline keys are the only values that survive the clear below.
            ' Every other building field is dropped.
            uses.Add(DocumentApplicationBuildingKeys.構造)
            uses.Add(DocumentApplicationBuildingKeys.一部)
            uses.Add(DocumentApplicationBuildingKeys.建築面積)
            uses.Add(DocumentApplicationBuildingKeys.延べ面積)
            uses.Add(DocumentApplicationBuildingKeys.地上)
            uses.Add(DocumentApplicationBuildingKeys.地下)
            uses.Add(DocumentApplicationBuildingKeys.建物全体)
            uses.Add(DocumentApplicationBuildingKeys.評価対象戸数)

            ' The kept values are read into a dictionary before Clear runs. Reading them after the
            ' clear would restore only what Clear leaves behind.
            Dim backupBuildings As New Dictionary(Of DocumentApplicationBuildingKeys, String)
            For Each key As DocumentApplicationBuildingKeys In uses
                backupBuildings.Add(key, Me._applicationBuilding.GetValue(key))
            Next
            ' Clearing and then writing back only the listed keys keeps exactly those eight
            ' entries, with the values they had before the call.
            Me._applicationBuilding.Clear()
            For Each kv As KeyValuePair(Of DocumentApplicationBuildingKeys, String) In backupBuildings
                Me._applicationBuilding.SetValue(kv.Key, kv.Value)
            Next

            '6(4)変更部分の概要
            Me._applicationChangeOutline.Clear()

            '5　評価結果集計表
            _applicationSummary.Clear()

            '別紙様式２．　変更箇所一覧表　1.様式データ
            _modifyRooms.Clear()

            ' The diagram, design, long-term and backup data are reset last. With useCurrentFile
            ' the floor plan and room lists are kept.
            ClearDiagramAndDesign(useCurrentFile)
        End Sub

        ''' <summary>
        ''' Resets the design data of a document. Unless useCurrentFile is set, it also clears
        ''' building numbers, floors and rooms. It then empties the structure and building sections,
        ''' every unit group, the long-term sections and the self-evaluation tables, and empties
        ''' most backup snapshots.
        ''' </summary>
        Public Sub ClearDiagramAndDesign(Optional ByVal useCurrentFile As Boolean = False)
            ' useCurrentFile keeps the diagram's building numbers, floors and rooms, so the room
            ' list stays in place for the ClearLongTerm call below.
            If Not useCurrentFile Then
                '３－１　住戸の配置図　1.各階平面図
                Me._diagramRoot.BuildingNumbers.Clear()
                '３－２　地上部分の各階平面図
                Me._diagramRoot.Floors.Clear()
                '３－４　住戸リスト
                Me._diagramRoot.Rooms.Clear()
            End If

            '４－１　共同住宅の建物に関する設計図書
            '1.各階の平面図及び配置図
            '2.構造図
            Me._buildingStructureReinforcedConcrete.Clear()
            ' All three structure variants are cleared whatever structure type the building uses.
            Me._buildingStructureSteel.Clear()
            Me._buildingStructureWooden.Clear()
            '3.各種配管図
            Me._buildingFire.Clear()
            Me._buildingMaintenance.Clear()
            Me._buildingRenewal.Clear()
            Me._buildingDeterioration.Clear()

            'ユニット文書
            '４－３　住戸に関する設計図書
            For Each groupDocument As GroupDocumentBase In Me._unitDocuments.Values
                ' Only the groups are emptied. The unit documents themselves stay in
                ' _unitDocuments, keyed as before.
                groupDocument.Groups.Clear()
            Next

            '６　共同住宅に係る特例認定の概要(4)－１．劣化対策等級
            Me.ClearLongTerm()

            '7　自己評価書
            '(1)建物に係る自己評価
            Me._selfEvaluationTableBuilding.Clear()
            '(2)住戸ごとの自己評価（複数ある場合） の作成
            Me._selfEvaluationTables.Clear()

            'バックアップリストをクリア
            Me._backupApplicationBuilding.Clear()
            ' The backup diagram loses its floors and rooms, but its building numbers and
            ' _backupProperties are left as they are.
            Me._backupApplicationChangeOutline.Clear()
            Me._backupApplicationSummary.Clear()
            Me._backupDiagramRoot.Floors.Clear()
            Me._backupDiagramRoot.Rooms.Clear()
            Me._backupSelfEvaluationTableBuilding.Clear()
            Me._backupSelfEvaluationTables.Clear()
        End Sub



        ''' <summary>
        ''' Clears the long-term sections. When isAllClear is False, only the six long-term sections
        ''' and their descriptions are emptied. When it is True, the method also removes three
        ''' summary entries, clears the application and government sections, and resets the 長期要否 and
        ''' 長期不適 selections on the document and on every room.
        ''' </summary>
        Public Sub ClearLongTerm(Optional ByVal isAllClear As Boolean = True)

            ' Both branches clear the same six sections. The True branch below repeats that work
            ' and then adds the summary, application and selection resets.
            If Not isAllClear Then
                Me._longTermDeterioration.Clear()
                Me._longTermDeterioration.DescriptionsClear()
                Me._longTermEarthquake.Clear()
                Me._longTermEarthquake.DescriptionsClear()
                Me._longTermVariability.Clear()
                Me._longTermVariability.DescriptionsClear()
                Me._longTermMaintenance.Clear()
                Me._longTermMaintenance.DescriptionsClear()
                Me._longTermOldPerson.Clear()
                Me._longTermOldPerson.DescriptionsClear()
                Me._longTermEco.Clear()
                Me._longTermEco.DescriptionsClear()

            Else
                ' Three summary entries with fixed numeric keys are removed, so the summary no
                ' longer carries long-term results.
                Me._applicationSummary.BaseRemoveValue(&H654)
                Me._applicationSummary.BaseRemoveValue(&H655)
                Me._applicationSummary.BaseRemoveValue(&H656)

                Me._longTermDeterioration.Clear()
                Me._longTermDeterioration.DescriptionsClear()
                Me._longTermEarthquake.Clear()
                Me._longTermEarthquake.DescriptionsClear()
                Me._longTermVariability.Clear()
                Me._longTermVariability.DescriptionsClear()
                Me._longTermMaintenance.Clear()
                Me._longTermMaintenance.DescriptionsClear()
                Me._longTermOldPerson.Clear()
                Me._longTermOldPerson.DescriptionsClear()
                Me._longTermEco.Clear()
                Me._longTermEco.DescriptionsClear()
                ' Only the full clear empties these two sections. Callers who pass False keep
                ' them.
                Me._longTermApplication.Clear()
                Me._longTermForGovernment.Clear()

                Dim key As EvaluationItemTypeKeys = EvaluationItemTypeKeys.長期要否
                ' Each key is added before it is indexed, so the indexer below never fails on a
                ' missing state.
                If Not Me._evaluationItemSelectedStates.Contains(key) Then
                    Me._evaluationItemSelectedStates.Add(key)
                End If
                ' After a full clear, 長期要否 is forced to selected and 長期不適 to unselected at
                ' document level.
                Me._evaluationItemSelectedStates(key).Selected = True

                key = EvaluationItemTypeKeys.長期不適
                If Not Me._evaluationItemSelectedStates.Contains(key) Then
                    Me._evaluationItemSelectedStates.Add(key)
                End If
                Me._evaluationItemSelectedStates(key).Selected = False

                '住戸の選択状態を反映
                If Me._diagramRoot IsNot Nothing AndAlso Me._diagramRoot.Rooms.Count > 0 Then
                    ' The document-level states are copied onto every room. When
                    ' ClearDiagramAndDesign runs without useCurrentFile, the rooms were already
                    ' cleared, so this loop has nothing to visit.
                    For Each room As DiagramRoom In Me._diagramRoot.Rooms
                        key = EvaluationItemTypeKeys.長期要否
                        If Not room.EvaluationItemSelectedStates.Contains(key) Then
                            room.EvaluationItemSelectedStates.Add(key)
                        End If
                        room.EvaluationItemSelectedStates(key).Selected = Me._evaluationItemSelectedStates(key).Selected
                        ' A room for which IsValidUnit returns False is always forced to
                        ' unselected, whatever the document-level state. The same rule is applied
                        ' for 長期不適 below.
                        If Not room.IsValidUnit() Then room.EvaluationItemSelectedStates(key).Selected = False

                        key = EvaluationItemTypeKeys.長期不適
                        If Not room.EvaluationItemSelectedStates.Contains(key) Then
                            room.EvaluationItemSelectedStates.Add(key)
                        End If
                        room.EvaluationItemSelectedStates(key).Selected = Me._evaluationItemSelectedStates(key).Selected
                        If Not room.IsValidUnit() Then room.EvaluationItemSelectedStates(key).Selected = False
                    Next
                End If
            End If
        End Sub

        ''' <summary>
        ''' The backup properties expose the snapshots taken by ConvertModifyDesignDocument.
        ''' ClearDiagramAndDesign empties most of them but not this one.
        ''' </summary>
        Public ReadOnly Property BackupProperty() As DocumentProperties
            Get
                Return _backupProperties
            End Get
        End Property

        Public ReadOnly Property BackupApplicationChangeOutline() As DocumentApplicationChangeOutline
            Get
                Return _backupApplicationChangeOutline
            End Get
        End Property

        Public ReadOnly Property BackupApplicationSummary() As DocumentApplicationSummary
            Get
                Return _backupApplicationSummary
            End Get
        End Property

        Public ReadOnly Property BackupApplicationBuilding() As DocumentApplicationBuilding
            Get
                Return _backupApplicationBuilding
            End Get
        End Property


        Public ReadOnly Property BackupDiagramRoot() As DiagramRoot
            Get
                Return _backupDiagramRoot
            End Get
        End Property

        Public ReadOnly Property BackupSelfEvaluationTableBuilding() As SelfEvaluationTableBuilding
            Get
                Return _backupSelfEvaluationTableBuilding
            End Get
        End Property

        Public ReadOnly Property BackupSelfEvaluationTables() As SelfEvaluationTableCollection
            Get
                Return _backupSelfEvaluationTables
            End Get
        End Property


        ''' <summary>
        ''' Removes units from each work page's groups when those units no longer have the page's
        ''' evaluation item selected. It runs only when the diagram has at least one valid unit.
        ''' </summary>
        Public Sub RefreshGroupDocumentSelection()
            ' With no valid units the method does nothing, so group unit lists are left untouched.
            If Me.DiagramRoot.Rooms.ToValidUnits().Count > 0 Then
                Dim dic As New Dictionary(Of WorkPageKeys, EvaluationItemTypeKeys)
                dic.Add(WorkPageKeys.住戸_火災_感知警報_自住戸, EvaluationItemTypeKeys.火災2_1)
                dic.Add(WorkPageKeys.住戸_火災_感知警報_他住戸, EvaluationItemTypeKeys.火災2_2)
                dic.Add(WorkPageKeys.住戸_火災_排煙形式, EvaluationItemTypeKeys.火災2_3)
                ' Two work pages share 火災2_3, so a unit unselected for that item is dropped from
                ' both pages.
                dic.Add(WorkPageKeys.住戸_火災_平面形状, EvaluationItemTypeKeys.火災2_3)
                dic.Add(WorkPageKeys.住戸_火災_脱出対策, EvaluationItemTypeKeys.火災2_4)
                dic.Add(WorkPageKeys.住戸_火災_耐火等級, EvaluationItemTypeKeys.火災2_7)
                dic.Add(WorkPageKeys.住戸_更新対策, EvaluationItemTypeKeys.維持4_4)
                dic.Add(WorkPageKeys.住戸_温熱環境_断熱性能, EvaluationItemTypeKeys.温熱5_1)
                dic.Add(WorkPageKeys.住戸_温熱環境_一次エネ, EvaluationItemTypeKeys.温熱5_2)
                dic.Add(WorkPageKeys.住戸_空気_ホルムアルデヒド, EvaluationItemTypeKeys.空気6_1)
                dic.Add(WorkPageKeys.住戸_空気_換気, EvaluationItemTypeKeys.空気6_2)
                dic.Add(WorkPageKeys.住戸_光視環境, EvaluationItemTypeKeys.光視7_1)
                dic.Add(WorkPageKeys.住戸_高齢者_専用, EvaluationItemTypeKeys.高齢9_1)
                dic.Add(WorkPageKeys.住戸_高齢者_共用, EvaluationItemTypeKeys.高齢9_2)
                dic.Add(WorkPageKeys.住戸_防犯, EvaluationItemTypeKeys.防犯10_1)
                dic.Add(WorkPageKeys.住戸_音_重量床, EvaluationItemTypeKeys.音8_1)
                dic.Add(WorkPageKeys.住戸_音_軽量床, EvaluationItemTypeKeys.音8_2)
                dic.Add(WorkPageKeys.住戸_音_界壁, EvaluationItemTypeKeys.音8_3)
                dic.Add(WorkPageKeys.住戸_音_外壁開口部, EvaluationItemTypeKeys.音8_4)

                For Each kv As KeyValuePair(Of WorkPageKeys, EvaluationItemTypeKeys) In dic
                    ' Me(kv.Key) is the document's default indexer, returning the unit document
                    ' for that work page.
                    If Me(kv.Key).Groups.Count > 0 Then
                        For Each item In Me(kv.Key).Groups
                            If item.UnitList.Count > 0 Then
                                '住戸が選択されていない場合は削除
                                For iCtr As Integer = item.UnitList.Count - 1 To 0 Step -1
                                    ' The list is walked from the end toward index 0 so that
                                    ' RemoveAt shifts only entries already visited. Walking
                                    ' forward would skip the element after each removal.
                                    If Not item.UnitList(iCtr).EvaluationItemSelectedStates(kv.Value).Selected Then
                                        item.UnitList.RemoveAt(iCtr)
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If

        End Sub


        ''' <summary>
        ''' Returns True as soon as any valid unit has itemKey selected. It returns False when
        ''' DiagramRoot is Nothing, when there are no valid units, or when no valid unit selects the
        ''' item.
        ''' </summary>
        Public Function CheckEvaluationItemSelected(ByVal itemKey As EvaluationItemTypeKeys) As Boolean
            Dim isselect As Boolean = False
            ' ToValidUnits is evaluated again for the loop below, so the count check and the loop
            ' each build their own enumeration.
            If Me.DiagramRoot IsNot Nothing AndAlso Me.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
                For Each room As DiagramRoom In Me.DiagramRoot.Rooms.ToValidUnits
                    isselect = room.EvaluationItemSelectedStates(itemKey).Selected
                    If isselect Then Exit For
                Next
            End If
            Return isselect
        End Function

        ''' <summary>
        ''' Returns True if any valid unit selects any key in itemKeyList. For example, with keys
        ''' 火災2_1 and 火災2_2 and one unit selecting only 火災2_2, the result is True. An empty list
        ''' yields False.
        ''' </summary>
        Public Function CheckEvaluationItemSelected(ByVal itemKeyList As List(Of EvaluationItemTypeKeys)) As Boolean
            Dim isselect As Boolean = False
            If Me.DiagramRoot IsNot Nothing AndAlso Me.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
                For Each room As DiagramRoom In Me.DiagramRoot.Rooms.ToValidUnits
                    ' The inner Exit For leaves the key loop, and the outer check then leaves the
                    ' room loop, so the search stops at the first hit.
                    For Each itemKey In itemKeyList
                        isselect = room.EvaluationItemSelectedStates(itemKey).Selected
                        If isselect Then Exit For
                    Next
                    If isselect Then Exit For
                Next
            End If
            Return isselect
        End Function

        ''' <summary>
        ''' 自己評価共通キーから号数をリターン.
        ''' </summary>
        ''' <param name="selfEvKey">自己評価共通キー</param>
        ''' <returns>号数（ｅｘ．構造１－１）</returns>
        Public Function GetBuildingEvaluationItemKey(ByVal selfEvKey As SelfEvaluationBuildingItemKeys) As EvaluationItemTypeKeys
            ' None is returned for any key that no case below matches, so callers can tell
            ' unmapped keys apart.
            Dim itemKey As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None

            Select Case selfEvKey
                Case SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止
                    itemKey = EvaluationItemTypeKeys.構造1_1
                Case SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止
                    itemKey = EvaluationItemTypeKeys.構造1_2
                Case SelfEvaluationBuildingItemKeys.構造_その他
                    itemKey = EvaluationItemTypeKeys.構造1_3
                Case SelfEvaluationBuildingItemKeys.構造_耐風等級
                    itemKey = EvaluationItemTypeKeys.構造1_4
                Case SelfEvaluationBuildingItemKeys.構造_耐積雪等級
                    itemKey = EvaluationItemTypeKeys.構造1_5
                ' Raw values 105 through 108, plus the two pile-improved-ground keys, all map to
                ' 構造1_6.
                Case CType(105, SelfEvaluationBuildingItemKeys) To CType(108, SelfEvaluationBuildingItemKeys), _
                     SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度, SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力
                    itemKey = EvaluationItemTypeKeys.構造1_6
                Case SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, _
                     SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長
                    itemKey = EvaluationItemTypeKeys.構造1_7
                Case SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部
                    itemKey = EvaluationItemTypeKeys.火災2_5
                Case SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外
                    itemKey = EvaluationItemTypeKeys.火災2_6
                Case SelfEvaluationBuildingItemKeys.劣化_劣化対策等級
                    itemKey = EvaluationItemTypeKeys.劣化3_1
                Case SelfEvaluationBuildingItemKeys.維持_維持管理対策等級
                    itemKey = EvaluationItemTypeKeys.維持4_2
                Case SelfEvaluationBuildingItemKeys.更新_更新対策等級, SelfEvaluationBuildingItemKeys.更新_共用排水管の位置
                    itemKey = EvaluationItemTypeKeys.維持4_3
                Case Else
            End Select
            ' The result is either one mapped item or None. No key maps to more than one item.
            Return itemKey
        End Function

        ''' <summary>
        ''' 自己評価共通キーから号数をリターン.
        ''' </summary>
        ''' <param name="selfEvKey">自己評価共通キー</param>
        ''' <returns>号数（ｅｘ．構造１－１）</returns>
        Public Function GetUnitEvaluationItemKey(ByVal selfEvKey As SelfEvaluationItemKeys) As EvaluationItemTypeKeys
            ' Select Case takes the first matching case, so for keys covered by several cases
            ' below, the earliest case decides the result.
            Dim itemKey As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None

            Select Case selfEvKey
                Case SelfEvaluationItemKeys.火災_感知警報_自住戸
                    itemKey = EvaluationItemTypeKeys.火災2_1
                Case SelfEvaluationItemKeys.火災_感知警報_他住戸
                    itemKey = EvaluationItemTypeKeys.火災2_2
                Case SelfEvaluationItemKeys.火災_避難_排煙形式, SelfEvaluationItemKeys.火災_避難_平面形状, SelfEvaluationItemKeys.火災_避難_耐火等級
                    itemKey = EvaluationItemTypeKeys.火災2_3
                Case SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, SelfEvaluationItemKeys.火災_脱出_避難器具, SelfEvaluationItemKeys.火災_脱出_その他
                    itemKey = EvaluationItemTypeKeys.火災2_4
                Case SelfEvaluationItemKeys.火災_耐火等級
                    itemKey = EvaluationItemTypeKeys.火災2_7
                Case SelfEvaluationItemKeys.維持_専用配管
                    itemKey = EvaluationItemTypeKeys.維持4_1
                ' Any raw value from 20 through 364 not matched by an earlier case maps to 維持4_4.
                Case CType(20, SelfEvaluationItemKeys) To CType(364, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.維持4_4
                Case SelfEvaluationItemKeys.温熱_区分, SelfEvaluationItemKeys.温熱_等級, _
                     SelfEvaluationItemKeys.温熱_UA_選択, SelfEvaluationItemKeys.温熱_UA, SelfEvaluationItemKeys.温熱_ηA_選択, SelfEvaluationItemKeys.温熱_ηA
                    itemKey = EvaluationItemTypeKeys.温熱5_1
                Case CType(410, SelfEvaluationItemKeys) To CType(411, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.温熱5_2
                Case CType(500, SelfEvaluationItemKeys) To CType(504, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.空気6_1
                Case CType(505, SelfEvaluationItemKeys) To CType(512, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.空気6_2
                Case CType(600, SelfEvaluationItemKeys) To CType(605, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.光視7_1
                Case SelfEvaluationItemKeys.高齢者_専用
                    itemKey = EvaluationItemTypeKeys.高齢9_1
                Case SelfEvaluationItemKeys.高齢者_共用
                    itemKey = EvaluationItemTypeKeys.高齢9_2
                ' Because the 20 through 364 range is tested earlier, only values from 365 through
                ' 966 that no earlier case catches reach this case and map to 防犯10_1.
                Case CType(20, SelfEvaluationItemKeys) To CType(966, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.防犯10_1
                Case CType(1000, SelfEvaluationItemKeys) To CType(1013, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.音8_1
                Case CType(1020, SelfEvaluationItemKeys) To CType(1033, SelfEvaluationItemKeys)
                    itemKey = EvaluationItemTypeKeys.音8_2
                Case SelfEvaluationItemKeys.音_透過損失等級_界壁
                    itemKey = EvaluationItemTypeKeys.音8_3
                Case SelfEvaluationItemKeys.音_透過損失等級_北, SelfEvaluationItemKeys.音_透過損失等級_東, SelfEvaluationItemKeys.音_透過損失等級_南, SelfEvaluationItemKeys.音_透過損失等級_西
                    itemKey = EvaluationItemTypeKeys.音8_4
                Case SelfEvaluationItemKeys.長期_適否
                    itemKey = EvaluationItemTypeKeys.長期不適
                Case Else
            End Select
            ' A key outside every case returns None.
            Return itemKey
        End Function
#Region "建物に係る図面"

        ''' <summary>
        ''' Removes building-structure and fire data that belong to evaluation items which are no
        ''' longer selected. Structure keys are pruned only from the reinforced concrete section,
        ''' and fire keys are pruned by numeric range or cleared outright.
        ''' </summary>
        Public Sub RefreshBuildingDocumentSelection()
            '構造１－２
            If Not (Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected AndAlso _
                        Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected AndAlso _
                            Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected) Then
                ' The loop below walks every value of DocumentBuildingStructureKeys and removes
                ' only keys present in the dictionary, so absent keys are ignored.
                Dim enu As IEnumerable
                enu = System.Enum.GetValues(GetType(DocumentBuildingStructureKeys))
                ' The structure pass runs only when at least one of 構造1_2, 構造1_4 or 構造1_5 is
                ' unselected. Inside it, each group of keys is removed only for its own unselected
                ' item.
                If Me.BuildingStructureReinforceConcrete.DataDictionary.Count > 0 Then
                    For Each itm As Object In enu
                        Dim itmKey As DocumentBuildingStructureKeys
                        itmKey = CType(itm, DocumentBuildingStructureKeys)
                        Select Case itmKey
                            Case DocumentBuildingStructureKeys.その他_耐震損傷_等級, _
                              CType(250, DocumentBuildingStructureKeys) To CType(254, DocumentBuildingStructureKeys)
                                If Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                                    ' Dictionary keys are the enum values cast to Integer, so the
                                    ' lookup and the removal use CInt(itmKey).
                                    If Me.BuildingStructureReinforceConcrete.DataDictionary.ContainsKey(CInt(itmKey)) Then Me.BuildingStructureReinforceConcrete.DataDictionary.Remove(CInt(itmKey))
                                End If
                            Case DocumentBuildingStructureKeys.免震_耐風_等級, DocumentBuildingStructureKeys.免震_認定書等_耐風_特別評価方法認定, DocumentBuildingStructureKeys.免震_認定書等_耐風_認定番号, _
                              DocumentBuildingStructureKeys.その他_耐風_等級, CType(260, DocumentBuildingStructureKeys) To CType(264, DocumentBuildingStructureKeys)
                                If Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                                    If Me.BuildingStructureReinforceConcrete.DataDictionary.ContainsKey(CInt(itmKey)) Then Me.BuildingStructureReinforceConcrete.DataDictionary.Remove(CInt(itmKey))
                                End If
                            Case DocumentBuildingStructureKeys.免震_耐積雪_等級, DocumentBuildingStructureKeys.免震_耐積雪_該当なし, DocumentBuildingStructureKeys.免震_認定書等_耐積雪_特別評価方法認定, DocumentBuildingStructureKeys.免震_認定書等_耐積雪_認定番号, _
                                  DocumentBuildingStructureKeys.その他_耐積雪_等級, DocumentBuildingStructureKeys.その他_耐積雪_該当なし, _
                                  CType(270, DocumentBuildingStructureKeys) To CType(274, DocumentBuildingStructureKeys)
                                If Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                                    If Me.BuildingStructureReinforceConcrete.DataDictionary.ContainsKey(CInt(itmKey)) Then Me.BuildingStructureReinforceConcrete.DataDictionary.Remove(CInt(itmKey))
                                End If
                        End Select
                    Next
                End If
            End If

            '火災適合２－５，６
            If Not (Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected OrElse Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected) Then
                ' When neither 火災2_5 nor 火災2_6 is selected, the whole fire dictionary is emptied
                ' in one step.
                Me.BuildingFire.DataDictionary.Clear()
            Else
                Dim enu As IEnumerable
                enu = System.Enum.GetValues(GetType(DocumentBuildingFireKeys))
                ' For example, with 火災2_5 unselected and 火災2_6 selected, the first pass removes
                ' raw keys 100 through 122 and the second pass is skipped, so keys 200 through 273
                ' stay.
                If Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then
                    If Me.BuildingFire.DataDictionary.Count > 0 Then
                        For Each itm As Object In enu
                            Dim itmKey As DocumentBuildingFireKeys
                            itmKey = CType(itm, DocumentBuildingFireKeys)
                            Select Case CInt(itmKey)
                                Case 100 To 122
                                    If Me.BuildingFire.DataDictionary.ContainsKey(CInt(itmKey)) Then Me.BuildingFire.DataDictionary.Remove(CInt(itmKey))
                            End Select
                        Next
                    End If
                End If
                ' This check is independent of the one above. It only runs in the Else branch,
                ' where at least one of the two items is selected, so at most one of the two
                ' passes removes keys.
                If Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then
                    If Me.BuildingFire.DataDictionary.Count > 0 Then
                        For Each itm As Object In enu
                            Dim itmKey As DocumentBuildingFireKeys
                            itmKey = CType(itm, DocumentBuildingFireKeys)
                            Select Case CInt(itmKey)
                                Case 200 To 273
                                    If Me.BuildingFire.DataDictionary.ContainsKey(CInt(itmKey)) Then Me.BuildingFire.DataDictionary.Remove(CInt(itmKey))
                            End Select
                        Next
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' 入力可能な長期優良住宅部分認定書に係る添付書類「共用部分の劣化対策及び構造躯体等の維持保全の方針に関する書類」の継続処理の有無を返す
        ''' </summary>
        ''' <returns>入力可能なシート番号</returns>
        ''' <remarks>
        ''' 返り値が0以外の場合、自己評価入力処理にて該当するシート(シートリストの前後関係、ネームプレートにて特定することを想定)が選択されていた場合のみ継続処理を実施する
        ''' </remarks>
        Public Function GetEnableLongTermInputCeilingSheet() As Integer

            '申請時点が「第一面」～「第四と第一～三の間」の場合
            If Properties.TimingOfApplication < 4 Then _
                Return 0

            '劣化対策等級の選択項目が無選択の場合
            If Me.EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.維持4_4) AndAlso _
                Not Me.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected Then _
                Return 1

            '区分所有者が選択されていないの場合
            If Me.ApplicationBuilding.BaseContainsKey(&H80) AndAlso _
                Me.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当) = "False" Then _
                Return 2

            'その他の場合
            Return 0

        End Function


#End Region


    End Class

End Namespace
