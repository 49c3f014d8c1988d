' Holds the whole in-memory model of one project file. That covers the application forms, the
' diagram root, building and unit design sections, long-term sections, three sets of
' self-evaluation tables, openings, modified rooms and backup copies of several sections, all
' built in the constructor with the document as owner. The document lives in a Documents
' collection: Activate makes the collection point at it, and Dispose clears that link. FilePath
' and Text are kept in step, and either change marks the document unsaved. ApplicationDataChanged
' saves the current state to a temporary zip and compares selected XML sections with the file on
' disk.
Imports System.IO
Imports ZALLALOR
Imports System.Xml
Imports ZALLALOR.ZALLALORConstants
Imports Belsara.Utilitys
Imports Belsara.BaseCollections

Namespace Belsara.DocumentObjects
    <Serializable()> _
    Partial Public Class Document
        Inherits Belsara.BaseCollections.CountKeyObjectItemBase(Of Documents, Document)
        ''' <summary>
        ''' File extension written with its leading dot, so it can be appended straight to a base
        ''' name or compared with System.IO.Path.GetExtension output.
        ''' </summary>
        Public Shared ReadOnly DefaultFileExtension As String = ".zallalor"

        Public Shared ReadOnly Version_1_00_0000 As String = "1.0.0.00"
        Public Shared ReadOnly Version_1_20_0007 As String = "1.2.0.07"
        Public Shared ReadOnly Version_1_30_0000 As String = "1.3.0.00"
        Public Shared ReadOnly Version_2_00_0000 As String = "2.0.0.00"
        Public Shared ReadOnly Version_2_00_0002 As String = "2.0.0.02"
        Public Shared ReadOnly Version_2_00_0009 As String = "2.0.0.09"
        Public Shared ReadOnly Version_2_00_0012 As String = "2.0.0.12"
        Public Shared ReadOnly Version_2_01_0000 As String = "2.0.1.00" '2016,4/28追加
        Public Shared ReadOnly Version_2_01_0003 As String = "2.0.1.03"
        Public Shared ReadOnly Version_1_1_0_0 As String = "1.1.0.0"
        Public Shared ReadOnly Version_1_0_0_6 As String = "1.0.0.6"

        Protected _evaluationItemSelectedStates As EvaluationItemSelectedStates = Nothing

        ''' <summary>
        ''' Re-entry guard for Activate, set only while the owner collection's ActiveItem is being
        ''' assigned.
        ''' </summary>
        Protected activating As Boolean = False

        'solrから引き継ぎ
        '属性
        Protected _title As String = ""
        Protected _versionNum As String = ""
        Protected _text As String = ""
        ''' <summary>
        ''' Source file of the document; empty until a path is assigned. The FilePath and Text
        ''' setters keep it and _text in step.
        ''' </summary>
        Protected _filePath As String = ""
        Protected _fileReadOnly As Boolean = False
        ''' <summary>
        ''' When non-empty, ApplicationDataChanged compares against this file instead of _filePath.
        ''' The TempFilePath setter is the only shown writer.
        ''' </summary>
        Protected _tempFilePath As String = ""
        ''' <summary>
        ''' Backs IsFileReadOnly and is separate from _fileReadOnly behind FileReadOnly, so the two
        ''' properties need not agree.
        ''' </summary>
        Private _isFileReadOnly As Boolean = False

        Private _documentFileLockFs As FileStream = Nothing
        '/solrから引き継ぎ

        Protected _openAtReadOnly As Boolean = False

        Protected _properties As DocumentProperties = Nothing
        Protected _revisionHistories As RevisionHistoryCollection = Nothing

        Protected _applicationChangeOutline As DocumentApplicationChangeOutline = Nothing
        Protected _applicationSummary As DocumentApplicationSummary = Nothing
        Protected _applicationBuilding As DocumentApplicationBuilding = Nothing
        Protected _applicationConstructionOutline As DocumentApplicationConstructionOutline = Nothing
        Protected _applicationLiquefaction As DocumentApplicationLiquefaction = Nothing
        Protected _diagramRoot As DiagramRoot = Nothing

        '住棟
        Protected _buildingStructureReinforcedConcrete As DocumentBuildingStructure = Nothing
        Protected _buildingStructureSteel As DocumentBuildingStructure = Nothing
        Protected _buildingStructureWooden As DocumentBuildingStructure = Nothing
        Protected _buildingFire As DocumentBuildingFire = Nothing
        Protected _buildingDeterioration As DocumentBuildingDeterioration = Nothing
        Protected _buildingMaintenance As DocumentBuildingMaintenance = Nothing
        Protected _buildingRenewal As DocumentBuildingRenewal = Nothing

        '住戸
        Protected _unitFireSensorAlarm As DocumentUnitFireSensorAlarm = Nothing
        Protected _unitFireSensorAlarmOther As DocumentUnitFireSensorAlarmOther = Nothing
        Protected _unitFireSafetySmoke As DocumentUnitFireSafetySmoke = Nothing
        Protected _unitFireSafetyShape As DocumentUnitFireSafetyShape = Nothing
        Protected _unitFireEscape As DocumentUnitFireEscape = Nothing
        Protected _unitFireRank As DocumentUnitFireRank = Nothing

        Protected _unitMaintenance As DocumentUnitMaintenance = Nothing

        Protected _unitThermalInsulation As DocumentUnitThermalInsulation = Nothing
        Protected _unitThermalPrimaryEnergy As DocumentUnitThermalPrimaryEnergy = Nothing

        Protected _unitAirFormaldehyde As DocumentUnitAirFormaldehyde = Nothing
        Protected _unitAirVentilation As DocumentUnitAirVentilation = Nothing

        Protected _unitRenewal As DocumentUnitRenewal = Nothing

        Protected _unitLightEnvironment As DocumentUnitLightEnvironment = Nothing

        Protected _unitOldPersonExclusive As DocumentUnitOldPersonExclusive = Nothing
        Protected _unitOldPersonCommon As DocumentUnitOldPersonCommon = Nothing

        Protected _unitSecurity As DocumentUnitSecurity = Nothing

        Protected _unitSoundHeavyFloor As DocumentUnitSoundHeavyFloor = Nothing
        Protected _unitSoundLightFloor As DocumentUnitSoundLightFloor = Nothing
        Protected _unitSoundWall As DocumentUnitSoundWall = Nothing
        Protected _unitSoundOpening As DocumentUnitSoundOpening = Nothing

        ''' <summary>
        ''' Lookup from a unit work page key to its section object. The same instances are also held
        ''' in the individual _unit fields, so both routes reach one object, and one section can sit
        ''' under more than one key.
        ''' </summary>
        Protected _unitDocuments As Dictionary(Of WorkPageKeys, GroupDocumentBase) = Nothing

        '長期
        Protected _longTermDeterioration As DocumentLongTermDeterioration = Nothing
        Protected _longTermEarthquake As DocumentLongTermEarthquake = Nothing
        Protected _longTermVariability As DocumentLongTermVariability = Nothing
        Protected _longTermMaintenance As DocumentLongTermMaintenance = Nothing
        Protected _longTermOldPerson As DocumentLongTermOldPerson = Nothing
        Protected _longTermEco As DocumentLongTermEco = Nothing
        Protected _longTermApplication As DocumentLongTermApplication = Nothing
        Protected _longTermForGovernment As DocumentLongTermForGovernment = Nothing

        '自己評価一覧表
        Protected _selfEvaluationTableBuilding As SelfEvaluationTableBuilding = Nothing
        ''' <summary>
        ''' Current self-evaluation tables; the "last" and "subLast" pairs below are further
        ''' independent instances of the same two types.
        ''' </summary>
        Protected _selfEvaluationTables As SelfEvaluationTableCollection = Nothing

        Protected _lastSelfEvaluationTableBuilding As SelfEvaluationTableBuilding = Nothing
        Protected _lastSelfEvaluationTables As SelfEvaluationTableCollection = Nothing

        Protected _subLastSelfEvaluationTableBuilding As SelfEvaluationTableBuilding = Nothing
        Protected _subLastSelfEvaluationTables As SelfEvaluationTableCollection = Nothing

        Protected _openings As OpeningCollection = Nothing
        Protected _modifyRooms As ModifyRoomCollection = Nothing

        ''' <summary>
        ''' Backup sections are separate instances from the live ones built in the constructor, so
        ''' changing a live section never touches its backup.
        ''' </summary>
        Protected _backupProperties As DocumentProperties = Nothing
        Protected _backupApplicationChangeOutline As DocumentApplicationChangeOutline = Nothing
        Protected _backupApplicationSummary As DocumentApplicationSummary = Nothing
        Protected _backupApplicationBuilding As DocumentApplicationBuilding = Nothing
        Protected _backupDiagramRoot As DiagramRoot = Nothing

        '自己評価一覧表
        Protected _backupSelfEvaluationTableBuilding As SelfEvaluationTableBuilding = Nothing
        Protected _backupSelfEvaluationTables As SelfEvaluationTableCollection = Nothing

        Protected _modifiedContentsItems As ModifiedContentsItemCollection = Nothing

        Protected _controlConfig As Belsara.ElTabelle.ControlConfig = Nothing
        Protected _workPages As WorkPages = Nothing

        ''' <summary>
        ''' Builds every section with Me as owner before anything else can reach the document.
        ''' WorkPages reads Root.MainWindow, so the main window must exist before any document is
        ''' constructed.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As Documents, ByVal key As Integer)
            MyBase.New(ownerCollection, key)

            _properties = New DocumentProperties(Me)
            ' A new document starts in the 新規 project mode; ApplicationDataChanged skips its
            ' comparison only for 建設 and 変更建設.
            _properties.ProjectFileMode = ProjectFileModeKeys.新規

            _revisionHistories = New RevisionHistoryCollection(Me)

            _applicationChangeOutline = New DocumentApplicationChangeOutline(Me)
            _applicationSummary = New DocumentApplicationSummary(Me)
            _applicationBuilding = New DocumentApplicationBuilding(Me)
            _applicationConstructionOutline = New DocumentApplicationConstructionOutline(Me)
            _applicationLiquefaction = New DocumentApplicationLiquefaction(Me)
            _diagramRoot = New DiagramRoot(Me)

            ' One type serves three structure kinds, told apart only by the work page key passed
            ' in.
            _buildingStructureReinforcedConcrete = New DocumentBuildingStructure(Me, WorkPageKeys.住棟_構造_鉄筋コンクリート)
            _buildingStructureSteel = New DocumentBuildingStructure(Me, WorkPageKeys.住棟_構造_鉄骨)
            _buildingStructureWooden = New DocumentBuildingStructure(Me, WorkPageKeys.住棟_構造_木造)
            _buildingFire = New DocumentBuildingFire(Me)
            _buildingDeterioration = New DocumentBuildingDeterioration(Me)
            _buildingMaintenance = New DocumentBuildingMaintenance(Me)
            _buildingRenewal = New DocumentBuildingRenewal(Me)

            '住戸
            _unitDocuments = New Dictionary(Of WorkPageKeys, GroupDocumentBase)

            '火災
            'Document生成
            _unitFireSensorAlarm = New DocumentUnitFireSensorAlarm(Me)
            ' Dictionary.Add throws on a repeated key, so each WorkPageKeys value can be
            ' registered once; a duplicate here would abort construction.
            _unitDocuments.Add(WorkPageKeys.住戸_火災_感知警報_自住戸, _unitFireSensorAlarm)
            _unitFireSensorAlarmOther = New DocumentUnitFireSensorAlarmOther(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_火災_感知警報_他住戸, _unitFireSensorAlarmOther)
            _unitFireSafetySmoke = New DocumentUnitFireSafetySmoke(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_火災_排煙形式, _unitFireSafetySmoke)
            _unitFireSafetyShape = New DocumentUnitFireSafetyShape(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_火災_平面形状, _unitFireSafetyShape)
            _unitFireEscape = New DocumentUnitFireEscape(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_火災_脱出対策, _unitFireEscape)
            _unitFireRank = New DocumentUnitFireRank(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_火災_耐火等級, _unitFireRank)

            '維持管理
            _unitMaintenance = New DocumentUnitMaintenance(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_維持管理, _unitMaintenance)

            '温熱環境
            _unitThermalInsulation = New DocumentUnitThermalInsulation(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_温熱環境_断熱性能, _unitThermalInsulation)
            _unitThermalPrimaryEnergy = New DocumentUnitThermalPrimaryEnergy(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_温熱環境_一次エネ, _unitThermalPrimaryEnergy)

            '空気（リニューアル除く）
            _unitAirFormaldehyde = New DocumentUnitAirFormaldehyde(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_空気_ホルムアルデヒド, _unitAirFormaldehyde)
            _unitAirVentilation = New DocumentUnitAirVentilation(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_空気_換気, _unitAirVentilation)

            '更新対策
            _unitRenewal = New DocumentUnitRenewal(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_更新対策, _unitRenewal)

            '光・視環境
            _unitLightEnvironment = New DocumentUnitLightEnvironment(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_光視環境, _unitLightEnvironment)
            ' The light-environment section is registered a second time under the opening key, so
            ' both keys return the same object and edits through either are shared.
            _unitDocuments.Add(WorkPageKeys.住戸_光視_開口部, _unitLightEnvironment)

            'Document生成

            '高齢者等配慮対策
            _unitOldPersonExclusive = New DocumentUnitOldPersonExclusive(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_高齢者_専用, _unitOldPersonExclusive)
            _unitOldPersonCommon = New DocumentUnitOldPersonCommon(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_高齢者_共用, _unitOldPersonCommon)

            '防犯
            _unitSecurity = New DocumentUnitSecurity(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_防犯, _unitSecurity)

            '音環境対策
            _unitSoundHeavyFloor = New DocumentUnitSoundHeavyFloor(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_音_重量床, _unitSoundHeavyFloor)
            _unitSoundLightFloor = New DocumentUnitSoundLightFloor(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_音_軽量床, _unitSoundLightFloor)
            _unitSoundWall = New DocumentUnitSoundWall(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_音_界壁, _unitSoundWall)
            _unitSoundOpening = New DocumentUnitSoundOpening(Me)
            _unitDocuments.Add(WorkPageKeys.住戸_音_外壁開口部, _unitSoundOpening)

            ' Long-term sections are not registered in _unitDocuments, so they cannot be looked up
            ' by work page key and are reached only through their own fields.
            _longTermDeterioration = New DocumentLongTermDeterioration(Me)
            _longTermEarthquake = New DocumentLongTermEarthquake(Me)
            _longTermVariability = New DocumentLongTermVariability(Me)
            _longTermMaintenance = New DocumentLongTermMaintenance(Me)
            _longTermOldPerson = New DocumentLongTermOldPerson(Me)
            _longTermEco = New DocumentLongTermEco(Me)
            _longTermApplication = New DocumentLongTermApplication(Me)
            _longTermForGovernment = New DocumentLongTermForGovernment(Me)


            '自己評価一覧表
            _selfEvaluationTableBuilding = New SelfEvaluationTableBuilding(Me)
            _selfEvaluationTables = New SelfEvaluationTableCollection(Me)
            _lastSelfEvaluationTableBuilding = New SelfEvaluationTableBuilding(Me)
            _lastSelfEvaluationTables = New SelfEvaluationTableCollection(Me)
            _subLastSelfEvaluationTableBuilding = New SelfEvaluationTableBuilding(Me)
            _subLastSelfEvaluationTables = New SelfEvaluationTableCollection(Me)

            '開口部情報
            _openings = New OpeningCollection(Me)

            '変更前の住戸
            _modifyRooms = New ModifyRoomCollection(Me)

            '現在の変更内容からの変更内容一覧
            _modifiedContentsItems = New ModifiedContentsItemCollection(Me)

            _controlConfig = New Belsara.ElTabelle.ControlConfig

            ' The work pages are bound to the main window's page pane and menu container at
            ' construction time, not when the document is activated.
            _workPages = New WorkPages(Me, Root.MainWindow.WorkPagePane, Root.MainWindow.MenuContainer)

            _evaluationItemSelectedStates = New EvaluationItemSelectedStates(Me)

            ' Backup copies start as fresh, empty instances; nothing in the constructor copies
            ' live data into them.
            _backupProperties = New DocumentProperties(Me)
            _backupApplicationChangeOutline = New DocumentApplicationChangeOutline(Me)
            _backupApplicationSummary = New DocumentApplicationSummary(Me)
            _backupApplicationBuilding = New DocumentApplicationBuilding(Me)
            _backupDiagramRoot = New DiagramRoot(Me)
            '自己評価一覧表
            _backupSelfEvaluationTableBuilding = New SelfEvaluationTableBuilding(Me)
            _backupSelfEvaluationTables = New SelfEvaluationTableCollection(Me)

            ' Set last, so a freshly built document counts as saved until something marks it
            ' otherwise, such as the FilePath or Text setter clearing _saved.
            Saved = True

        End Sub

        ''' <summary>
        ''' Managed members are disposed only when disposing is True, but the fields are set to
        ''' Nothing on both paths. The _disposed check makes a second call do nothing.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not _disposed Then
                If disposing Then
                    If _workPages IsNot Nothing Then _workPages.Dispose()

                    ' These calls have no Nothing check because the constructor always creates
                    ' these members and _disposed blocks a second pass. Only _workPages is checked
                    ' before disposal.
                    _openings.Dispose()
                    _revisionHistories.Dispose()
                    _selfEvaluationTables.Dispose()
                    _lastSelfEvaluationTables.Dispose()
                    _subLastSelfEvaluationTables.Dispose()
                    _modifyRooms.Dispose()

                    _diagramRoot.Dispose()
                    _backupDiagramRoot.Dispose()
                End If

                _workPages = Nothing
                _openings = Nothing
                _revisionHistories = Nothing
                _selfEvaluationTables = Nothing
                _lastSelfEvaluationTables = Nothing
                _subLastSelfEvaluationTables = Nothing
                _modifyRooms = Nothing
                _diagramRoot = Nothing
                _backupDiagramRoot = Nothing

                ' Clears the owner's active item if it is this document, so the collection does
                ' not keep pointing at a disposed document. Not from the finalizer, where the
                ' collection and the main window may already be finalized.
                If disposing AndAlso Me.OwnerCollection.ActiveItem Is Me Then
                    _ownerCollection.ActiveItem = Nothing
                End If

                ' The base class is called last, after this class has released its own members and
                ' detached itself from the owner collection.
                MyBase.Dispose(disposing)
            End If
        End Sub

        ''' <summary>
        ''' Makes this document the owner collection's active item. Assigning ActiveItem can lead
        ''' back into Activate, and the activating flag stops that nested call from assigning again.
        ''' </summary>
        Public Overridable Sub Activate()
            ' Nothing happens when the document is already active, so repeated calls do not cause
            ' repeated assignments.
            If Not Me.OwnerCollection.ActiveItem Is Me AndAlso Not activating Then
                activating = True
                _ownerCollection.ActiveItem = Me
                activating = False
            End If
        End Sub

        ''' <summary>
        ''' After the base import, copies the title, version, display name and path from the other
        ''' document. Saved state and section contents are not touched here.
        ''' </summary>
        Public Overrides Sub Import(ByVal item As Document)
            MyBase.Import(item)

            _title = item._title
            _versionNum = item._versionNum
            ' The values are written to the fields directly, not through the Text and FilePath
            ' setters. The setters would clear the path, derive the name and mark the document
            ' unsaved.
            _text = item.Text
            _filePath = item.FilePath

        End Sub

        ''' <summary>
        ''' Sets the main window cursor only; callers are expected to pair this with EndWaitCursor.
        ''' </summary>
        Protected Sub BeginWaitCursor()
            Me.Root.MainWindow.Cursor = Cursors.WaitCursor
        End Sub

        Protected Sub EndWaitCursor()
            ' Sets the default cursor instead of restoring the previous one, so nested Begin/End
            ' pairs end with the default cursor at the first End.
            Me.Root.MainWindow.Cursor = Cursors.Default
        End Sub

        ''' <summary>
        ''' Changing the path also renames the document, e.g. "C:\work\a.zallalor" gives Text
        ''' "a.zallalor". The document is marked unsaved. Assigning the same path changes nothing.
        ''' </summary>
        Public Property FilePath() As String
            Get
                Return _filePath
            End Get
            Set(ByVal value As String)
                If Not _filePath = value Then
                    _filePath = value
                    _text = System.IO.Path.GetFileName(_filePath)
                    _saved = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Plain accessor: unlike FilePath, it neither renames the document nor marks it unsaved.
        ''' </summary>
        Public Property TempFilePath() As String
            Get
                Return _tempFilePath
            End Get
            Set(ByVal value As String)
                _tempFilePath = value
            End Set
        End Property

        ''' <summary>
        ''' Reports _isFileReadOnly, which is independent of the FileReadOnly property.
        ''' </summary>
        Public ReadOnly Property IsFileReadOnly() As Boolean
            Get
                Return _isFileReadOnly
            End Get
        End Property

        ''' <summary>
        ''' Renaming the document detaches it from its file. For example, after FilePath
        ''' "C:\work\a.zallalor" gives Text "a.zallalor", setting Text to "b" empties FilePath and
        ''' marks the document unsaved. Assigning the same text changes nothing.
        ''' </summary>
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                If Not _text = value Then
                    _text = value
                    _filePath = ""
                    _saved = False
                End If
            End Set
        End Property

        Public ReadOnly Property FileReadOnly() As Boolean
            Get
                Return _fileReadOnly
            End Get
        End Property

        ''' <summary>
        ''' Tells whether the document's application data differs from its file. It saves the
        ''' current state to a temporary zip, unzips that and a copy of the on-disk file, and
        ''' compares named sections under the Datas element by their inner XML text.
        ''' </summary>
        Public Function ApplicationDataChanged() As Boolean
            Dim result As Boolean = False

            ' In the 建設 and 変更建設 modes no comparison is made and the result is always False.
            If _properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                Return False
            End If

            ' The active page is validated before the snapshot is written, so the saved copy
            ' reflects the page after validation.
            If Me.ActiveWorkPage IsNot Nothing Then
                Me.ActiveWorkPage.Validate()
            End If

            Dim nowTempFile As TemporaryFile
            Dim orgTempFile As TemporaryFile

            ' If no temporary file is obtained, the whole comparison is skipped and the method
            ' returns False.
            nowTempFile = OwnerCollection.Root.TemporaryFiles.AddFile

            Dim fileNameOfSeach As String = ""
            ' The comparison baseline is the temporary path when one is set, otherwise the
            ' document's own path.
            If _tempFilePath.Length > 0 Then
                fileNameOfSeach = _tempFilePath
            Else
                fileNameOfSeach = _filePath
            End If

            If nowTempFile IsNot Nothing Then
                orgTempFile = OwnerCollection.Root.TemporaryFiles.AddFile

                If fileNameOfSeach.Length > 0 Then
                    ' The on-disk file is copied, overwriting any earlier content in the temporary
                    ' file, so the comparison never opens the document's own file for unzipping.
                    File.Copy(fileNameOfSeach, orgTempFile.FullPath, True)
                    ' Clears attributes such as read-only inherited from the source, because
                    ' File.Delete fails on read-only files and the copy is deleted at the end.
                    File.SetAttributes(orgTempFile.FullPath, FileAttributes.Normal)
                End If

                ' Writes the current in-memory state into the second temporary file, giving two
                ' files that can be compared.
                Me.SaveDocument(nowTempFile.FullPath, True)

                ' If either file is missing, or either is not a zip archive, the document counts
                ' as changed without comparing XML.
                If File.Exists(nowTempFile.FullPath) And File.Exists(orgTempFile.FullPath) Then
                    If C1.C1Zip.C1ZipFile.IsZipFile(nowTempFile.FullPath) And C1.C1Zip.C1ZipFile.IsZipFile(orgTempFile.FullPath) Then

                        Dim nowXmlTempFile As TemporaryFile = Nothing
                        Dim orgXmlTempFile As TemporaryFile = Nothing
                        Try
                            ' Each zip is expanded into its own temporary XML file, which the
                            ' Finally block below releases and deletes.
                            nowXmlTempFile = OwnerCollection.Root.TemporaryFiles.Add()
                            OpenZipFile(nowTempFile.FullPath, nowXmlTempFile.FullPath, "")
                            orgXmlTempFile = OwnerCollection.Root.TemporaryFiles.Add()
                            OpenZipFile(orgTempFile.FullPath, orgXmlTempFile.FullPath, "")

                            Dim nowXmlDoc As XmlDocument = XmlTools.LoadXml(nowXmlTempFile.FullPath)
                            Dim orgXmlDoc As XmlDocument = XmlTools.LoadXml(orgXmlTempFile.FullPath)

                            ' Both sides are evaluated even when the first is Nothing; when either
                            ' load fails, the result stays False.
                            If nowXmlDoc IsNot Nothing And orgXmlDoc IsNot Nothing Then
                                For Each nowXmlNode As XmlElement In nowXmlDoc.DocumentElement.ChildNodes
                                    ' Only the Datas element of the current file is compared.
                                    ' Other top-level elements never affect the result.
                                    If nowXmlNode.Name = XmlNodeName.Datas Then
                                        '比較
                                        Dim orgXmlNode As XmlElement = Nothing
                                        ' If the saved file has no Datas element, every listed
                                        ' section is missing from it, so the document counts as
                                        ' changed.
                                        For Each orgNode As XmlElement In orgXmlDoc.DocumentElement.ChildNodes
                                            If orgNode.Name = nowXmlNode.Name Then
                                                orgXmlNode = orgNode
                                                Exit For
                                            End If
                                        Next
                                        If orgXmlNode Is Nothing Then
                                            result = True
                                            GoTo EndRoutine
                                        End If

                                        'ファイル内要素
                                        For Each nowChildNode As XmlElement In nowXmlNode.ChildNodes
                                            ' An exception while comparing one section is caught
                                            ' here, and the loop moves on to the next section.
                                            Try
                                                Dim orgChildNode As XmlElement = Nothing
                                                For Each orgNode As XmlElement In orgXmlNode.ChildNodes
                                                    If orgNode.Name = nowChildNode.Name Then
                                                        orgChildNode = orgNode
                                                        Exit For
                                                    End If
                                                Next

                                                ' Only the listed section names are compared. Any
                                                ' other child of Datas is ignored, even if its
                                                ' content differs.
                                                Select Case nowChildNode.Name
                                                    Case XmlNodeName.申請書, _
                                                         XmlNodeName.住戸構成図, _
                                                         XmlNodeName.設計内容説明書_住棟, _
                                                        XmlNodeName.設計内容説明書_住戸, _
                                                        XmlNodeName.開口部, _
                                                        XmlNodeName.自己評価一覧表, _
                                                        XmlNodeName.変更対象住戸, _
                                                    XmlNodeName.設計内容からの変更内容一覧

                                                        If orgChildNode Is Nothing Then
                                                            result = True
                                                            GoTo EndRoutine
                                                        Else
                                                            ' Text equality of the inner XML, so any difference
                                                            ' in attributes, order or spacing counts as a
                                                            ' change. For example, with children 申請書 (equal) and
                                                            ' 開口部 (different), the first passes and the second
                                                            ' sets result True and leaves.
                                                            If String.Equals(nowChildNode.InnerXml, orgChildNode.InnerXml) = False Then
                                                                result = True
                                                                GoTo EndRoutine
                                                            End If
                                                        End If
                                                End Select

                                            Catch ex As Exception
                                            End Try
                                        Next
                                        ' Reached when every listed section matched. The jump
                                        ' skips any further top-level elements, so result stays
                                        ' False. A section present only in the saved file is never
                                        ' looked at, because the loop walks the current file's
                                        ' children.
                                        GoTo EndRoutine
                                    End If
                                Next
' Common exit for all comparison outcomes; the Finally block below still runs after every jump
' here.
EndRoutine:
                            End If

                        Finally
                            ' Each XML temporary file is disposed, removed from the temporary file
                            ' list, then deleted if it still exists; a failed delete is ignored.
                            If nowXmlTempFile IsNot Nothing Then
                                nowXmlTempFile.Dispose()
                                OwnerCollection.Root.TemporaryFiles.Remove(nowXmlTempFile)
                                If File.Exists(nowXmlTempFile.FullPath) Then
                                    Try
                                        File.Delete(nowXmlTempFile.FullPath)
                                    Catch ex As Exception
                                    End Try
                                End If

                            End If
                            If orgXmlTempFile IsNot Nothing Then
                                orgXmlTempFile.Dispose()
                                OwnerCollection.Root.TemporaryFiles.Remove(orgXmlTempFile)
                                If File.Exists(orgXmlTempFile.FullPath) Then
                                    Try
                                        File.Delete(orgXmlTempFile.FullPath)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        End Try

                    Else
                        ' The files exist but at least one is not a zip, so they cannot be
                        ' compared and the document counts as changed.
                        result = True
                    End If
                Else
                    result = True
                End If

                ' Runs after every comparison path, so both zip temporary files are released
                ' whatever the result.
                If nowTempFile IsNot Nothing Then
                    OwnerCollection.Root.TemporaryFiles.Remove(nowTempFile)
                    If File.Exists(nowTempFile.FullPath) Then
                        Try
                            File.Delete(nowTempFile.FullPath)
                        Catch ex As Exception
                        End Try
                    End If
                End If

                If orgTempFile IsNot Nothing Then
                    orgTempFile.Dispose()
                    OwnerCollection.Root.TemporaryFiles.Remove(orgTempFile)
                    If File.Exists(orgTempFile.FullPath) Then
                        Try
                            File.Delete(orgTempFile.FullPath)
                        Catch ex As Exception
                        End Try
                    End If
                End If

            End If

            ' False when no comparison ran, the XML could not be loaded, or every listed section
            ' matched; True on the first difference or missing file.
            Return result
        End Function

    End Class

End Namespace
