' Writes the whole project to a compressed XML file, and also holds and releases a lock on that
' file, closes the document, exposes its parts and fills default content for new projects.
' SaveDocument builds one XmlDocument whose root carries the file-type ID and version and holds a
' single data element; each section object fills its own child element through AppendXml. Which
' sections are written depends on _properties.ProjectFileMode. The XML goes first to a temporary
' file and is then packed into the target path; only after that is the file path and access
' history updated. LockDocumentFile and UnLockDocumentFile share the stream in
' _documentFileLockFs, and Close releases it before saving and disposing.
Imports Belsara.DocumentObjects
Imports ZALLALOR
Imports System.IO
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
    Partial Public Class Document
        Inherits CountKeyObjectItemBase(Of Documents, Document)

#Region "XMLへ保存"

        ''' <summary>
        ''' ファイルパスを指定してファイルに保存する
        ''' </summary>
        Protected Function SaveDocument(ByVal filePath As String, Optional ByVal cancelAddHistry As Boolean = False) As Boolean
            ' Builds the whole tree in memory before anything touches the disk. This part runs
            ' outside the Try below, so an exception from any AppendXml leaves the method straight
            ' to the caller, with no message box and no temporary file.
            Dim xd As System.Xml.XmlDocument = XmlTools.CreateXmlDocument()
            Dim xeRoot As System.Xml.XmlElement
            ' The root element carries two attributes, the ID and the version from FileTypes,
            ' ahead of the single data element that holds every section.
            xeRoot = xd.CreateElement(FileTypes.RootName)
            xd.AppendChild(xeRoot)
            Dim xa As System.Xml.XmlAttribute = xd.CreateAttribute(FileTypes.IDName)
            xa.Value = FileTypes.ID
            xeRoot.Attributes.Append(xa)
            Dim xa2 As System.Xml.XmlAttribute = xd.CreateAttribute(FileTypes.VersionName)

            xa2.Value = FileTypes.Version
            xeRoot.Attributes.Append(xa2)
            ' Every section below is attached to xeDatas in turn, so the order of these blocks
            ' sets the order of the elements in the saved file.
            Dim xeDatas As System.Xml.XmlElement = xd.CreateElement(XmlNodeName.Datas)

            '各要素をXML要素オブジェクトに変換してXmlElementNameを子要素名としてxeDatasに追加
            With xd
                'ドキュメントプロパティをXmlにして保存
                Dim xeProperties As System.Xml.XmlElement = .CreateElement(XmlNodeName.Properties)
                ' The running product version is stamped into the properties before they are
                ' serialized, so the file records the version that wrote it. The in-memory value
                ' stays changed even if the save fails later.
                _properties.VersionOfLastSaved = Application.ProductVersion
                _properties.AppendXml(xeProperties)
                XmlTools.AppendElementIsChild(xeDatas, xeProperties)

                '申請書
                Dim xe申請書 As System.Xml.XmlElement = .CreateElement(XmlNodeName.申請書)
                ' Each sub-section follows the same three steps: create an element named by the
                ' model's own XmlElementName, let the model fill it with AppendXml, then attach it
                ' to the group element. Only the group elements use fixed names from XmlNodeName.
                Dim xe申請変更概要表 As System.Xml.XmlElement = .CreateElement(_applicationChangeOutline.XmlElementName)
                _applicationChangeOutline.AppendXml(xe申請変更概要表)
                XmlTools.AppendElementIsChild(xe申請書, xe申請変更概要表)

                Dim xe申請概要書 As System.Xml.XmlElement = .CreateElement(_applicationSummary.XmlElementName)
                _applicationSummary.AppendXml(xe申請概要書)
                XmlTools.AppendElementIsChild(xe申請書, xe申請概要書)

                Dim xe住棟については As System.Xml.XmlElement = .CreateElement(_applicationBuilding.XmlElementName)
                _applicationBuilding.AppendXml(xe住棟については)
                XmlTools.AppendElementIsChild(xe申請書, xe住棟については)

                Dim xe申請内容の説明_工事概要 As System.Xml.XmlElement = .CreateElement(_applicationConstructionOutline.XmlElementName)
                _applicationConstructionOutline.AppendXml(xe申請内容の説明_工事概要)
                XmlTools.AppendElementIsChild(xe申請書, xe申請内容の説明_工事概要)

                Dim xe申請内容の説明_液状化 As System.Xml.XmlElement = .CreateElement(_applicationLiquefaction.XmlElementName)
                _applicationLiquefaction.AppendXml(xe申請内容の説明_液状化)
                XmlTools.AppendElementIsChild(xe申請書, xe申請内容の説明_液状化)

                XmlTools.AppendElementIsChild(xeDatas, xe申請書)

                '住戸構成図
                Dim xe住戸構成図 As System.Xml.XmlElement = .CreateElement(XmlNodeName.住戸構成図)

                ' The diagram root writes its rooms into a fixed-name element. DwellingUnits
                ' exposes the same _diagramRoot.Rooms, so the units saved here are the ones the
                ' rest of the document refers to.
                _diagramRoot.AppendXml(xe住戸構成図)
                XmlTools.AppendElementIsChild(xeDatas, xe住戸構成図)

                '設計内容説明書（住棟）
                Dim xe設計内容説明書_住棟 As System.Xml.XmlElement = .CreateElement(XmlNodeName.設計内容説明書_住棟)

                ' The building-level design description groups the RC, S and W structure sheets
                ' with the fire, deterioration, maintenance and renewal sheets under one element,
                ' in this order.
                Dim xe建物概要_RC As System.Xml.XmlElement = .CreateElement(_buildingStructureReinforcedConcrete.XmlElementName)
                _buildingStructureReinforcedConcrete.AppendXml(xe建物概要_RC)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xe建物概要_RC)

                Dim xe建物概要_S As System.Xml.XmlElement = .CreateElement(_buildingStructureSteel.XmlElementName)
                _buildingStructureSteel.AppendXml(xe建物概要_S)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xe建物概要_S)

                Dim xe建物概要_W As System.Xml.XmlElement = .CreateElement(_buildingStructureWooden.XmlElementName)
                _buildingStructureWooden.AppendXml(xe建物概要_W)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xe建物概要_W)

                Dim xeFire As System.Xml.XmlElement = .CreateElement(_buildingFire.XmlElementName)
                _buildingFire.AppendXml(xeFire)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xeFire)

                Dim xeStructureDeterioration As System.Xml.XmlElement = .CreateElement(_buildingDeterioration.XmlElementName)
                _buildingDeterioration.AppendXml(xeStructureDeterioration)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xeStructureDeterioration)

                Dim xe構造_維持管理等 As System.Xml.XmlElement = .CreateElement(_buildingMaintenance.XmlElementName)
                _buildingMaintenance.AppendXml(xe構造_維持管理等)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xe構造_維持管理等)

                Dim xe修復_建替に関する高品質 As System.Xml.XmlElement = .CreateElement(_buildingRenewal.XmlElementName)
                _buildingRenewal.AppendXml(xe修復_建替に関する高品質)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住棟, xe修復_建替に関する高品質)

                XmlTools.AppendElementIsChild(xeDatas, xe設計内容説明書_住棟)

                '設計内容説明書（住戸）
                Dim xe設計内容説明書_住戸 As System.Xml.XmlElement = .CreateElement(XmlNodeName.設計内容説明書_住戸)

                ' The unit-level design description holds one child element per unit sheet. The
                ' element names come from each model, not from the local variable names.
                Dim xe火災時の安全_自住戸火災時 As System.Xml.XmlElement = .CreateElement(_unitFireSensorAlarm.XmlElementName)
                _unitFireSensorAlarm.AppendXml(xe火災時の安全_自住戸火災時)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_自住戸火災時)

                Dim xe火災時の安全_自住戸火災時2 As System.Xml.XmlElement = .CreateElement(_unitFireSensorAlarmOther.XmlElementName)
                _unitFireSensorAlarmOther.AppendXml(xe火災時の安全_自住戸火災時2)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_自住戸火災時2)

                Dim xe火災時の安全_他住戸火災時 As System.Xml.XmlElement = .CreateElement(_unitFireSafetySmoke.XmlElementName)
                _unitFireSafetySmoke.AppendXml(xe火災時の安全_他住戸火災時)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_他住戸火災時)

                Dim xe火災時の安全_火災による延焼抑制 As System.Xml.XmlElement = .CreateElement(_unitFireSafetyShape.XmlElementName)
                _unitFireSafetyShape.AppendXml(xe火災時の安全_火災による延焼抑制)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_火災による延焼抑制)

                Dim xe火災時の安全_避難安全_歩行距離等 As System.Xml.XmlElement = .CreateElement(_unitFireEscape.XmlElementName)
                _unitFireEscape.AppendXml(xe火災時の安全_避難安全_歩行距離等)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_避難安全_歩行距離等)

                Dim xe火災時の安全_避難安全_ランク As System.Xml.XmlElement = .CreateElement(_unitFireRank.XmlElementName)
                _unitFireRank.AppendXml(xe火災時の安全_避難安全_ランク)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe火災時の安全_避難安全_ランク)

                Dim xe維持管理_劣化対策等級 As System.Xml.XmlElement = .CreateElement(_unitMaintenance.XmlElementName)
                _unitMaintenance.AppendXml(xe維持管理_劣化対策等級)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe維持管理_劣化対策等級)

                Dim xe温熱環境_断熱等性能等級 As System.Xml.XmlElement = .CreateElement(_unitThermalInsulation.XmlElementName)
                _unitThermalInsulation.AppendXml(xe温熱環境_断熱等性能等級)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe温熱環境_断熱等性能等級)

                Dim xe温熱環境_一次エネルギー消費量等級 As System.Xml.XmlElement = .CreateElement(_unitThermalPrimaryEnergy.XmlElementName)
                _unitThermalPrimaryEnergy.AppendXml(xe温熱環境_一次エネルギー消費量等級)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe温熱環境_一次エネルギー消費量等級)

                Dim xe空気環境_ホルムアルデヒド As System.Xml.XmlElement = .CreateElement(_unitAirFormaldehyde.XmlElementName)
                _unitAirFormaldehyde.AppendXml(xe空気環境_ホルムアルデヒド)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe空気環境_ホルムアルデヒド)

                Dim xe空気環境_換気 As System.Xml.XmlElement = .CreateElement(_unitAirVentilation.XmlElementName)
                _unitAirVentilation.AppendXml(xe空気環境_換気)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe空気環境_換気)

                ' The element is named by _unitRenewal.XmlElementName, whatever the local variable
                ' is called.
                Dim xe光_視環境_開口率 As System.Xml.XmlElement = .CreateElement(_unitRenewal.XmlElementName)
                _unitRenewal.AppendXml(xe光_視環境_開口率)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe光_視環境_開口率)

                Dim xe光_視環境_方位別 As System.Xml.XmlElement = .CreateElement(_unitLightEnvironment.XmlElementName)
                _unitLightEnvironment.AppendXml(xe光_視環境_方位別)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe光_視環境_方位別)

                Dim xe高齢者等配慮_専用部分 As System.Xml.XmlElement = .CreateElement(_unitOldPersonExclusive.XmlElementName)
                _unitOldPersonExclusive.AppendXml(xe高齢者等配慮_専用部分)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe高齢者等配慮_専用部分)

                Dim xe高齢者等配慮_共用部分 As System.Xml.XmlElement = .CreateElement(_unitOldPersonCommon.XmlElementName)
                _unitOldPersonCommon.AppendXml(xe高齢者等配慮_共用部分)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe高齢者等配慮_共用部分)

                Dim xe防犯_開口部 As System.Xml.XmlElement = .CreateElement(_unitSecurity.XmlElementName)
                _unitSecurity.AppendXml(xe防犯_開口部)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe防犯_開口部)

                Dim xe界壁以外の音環境_床_重量床 As System.Xml.XmlElement = .CreateElement(_unitSoundHeavyFloor.XmlElementName)
                _unitSoundHeavyFloor.AppendXml(xe界壁以外の音環境_床_重量床)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe界壁以外の音環境_床_重量床)

                Dim xe界壁以外の音環境_床_軽量床 As System.Xml.XmlElement = .CreateElement(_unitSoundLightFloor.XmlElementName)
                _unitSoundLightFloor.AppendXml(xe界壁以外の音環境_床_軽量床)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe界壁以外の音環境_床_軽量床)

                Dim xe界壁以外の音環境_壁_界壁 As System.Xml.XmlElement = .CreateElement(_unitSoundWall.XmlElementName)
                _unitSoundWall.AppendXml(xe界壁以外の音環境_壁_界壁)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe界壁以外の音環境_壁_界壁)

                Dim xe界壁以外の音環境_戸等_戸等 As System.Xml.XmlElement = .CreateElement(_unitSoundOpening.XmlElementName)
                _unitSoundOpening.AppendXml(xe界壁以外の音環境_戸等_戸等)
                XmlTools.AppendElementIsChild(xe設計内容説明書_住戸, xe界壁以外の音環境_戸等_戸等)

                XmlTools.AppendElementIsChild(xeDatas, xe設計内容説明書_住戸)

                '開口部
                Dim xe開口部 As System.Xml.XmlElement = .CreateElement(XmlNodeName.開口部)
                ' Openings are written directly under the data element with a fixed element name
                ' and no sub-grouping.
                _openings.AppendXml(xe開口部)
                XmlTools.AppendElementIsChild(xeDatas, xe開口部)

                '長期使用構造等
                Dim xeRoomFinish As System.Xml.XmlElement = .CreateElement(XmlNodeName.長期使用構造等)

                ' The long-term structure sheets are gathered under the element held in
                ' xeRoomFinish. That element takes the fixed 長期使用構造等 name.
                Dim xe耐久原則への適合状況等三 As System.Xml.XmlElement = .CreateElement(_longTermDeterioration.XmlElementName)
                _longTermDeterioration.AppendXml(xe耐久原則への適合状況等三)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe耐久原則への適合状況等三)

                Dim xe地震に対する安全性等の確保のための構造上の措置 As System.Xml.XmlElement = .CreateElement(_longTermEarthquake.XmlElementName)
                _longTermEarthquake.AppendXml(xe地震に対する安全性等の確保のための構造上の措置)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe地震に対する安全性等の確保のための構造上の措置)

                Dim xe躯体以外の部分の変更への対応のための措置 As System.Xml.XmlElement = .CreateElement(_longTermVariability.XmlElementName)
                _longTermVariability.AppendXml(xe躯体以外の部分の変更への対応のための措置)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe躯体以外の部分の変更への対応のための措置)

                Dim xe維持管理のための措置 As System.Xml.XmlElement = .CreateElement(_longTermMaintenance.XmlElementName)
                _longTermMaintenance.AppendXml(xe維持管理のための措置)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe維持管理のための措置)

                Dim xe高齢者への配慮のための措置は As System.Xml.XmlElement = .CreateElement(_longTermOldPerson.XmlElementName)
                _longTermOldPerson.AppendXml(xe高齢者への配慮のための措置は)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe高齢者への配慮のための措置は)

                Dim xe環境への配慮のための措置 As System.Xml.XmlElement = .CreateElement(_longTermEco.XmlElementName)
                _longTermEco.AppendXml(xe環境への配慮のための措置)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe環境への配慮のための措置)

                Dim xe認定申請書 As System.Xml.XmlElement = .CreateElement(_longTermApplication.XmlElementName)
                _longTermApplication.AppendXml(xe認定申請書)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe認定申請書)

                Dim xe所管行政庁提出用 As System.Xml.XmlElement = .CreateElement(_longTermForGovernment.XmlElementName)
                _longTermForGovernment.AppendXml(xe所管行政庁提出用)
                XmlTools.AppendElementIsChild(xeRoomFinish, xe所管行政庁提出用)

                XmlTools.AppendElementIsChild(xeDatas, xeRoomFinish)

                '自己評価一覧表
                Dim xe自己評価一覧表 As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表)
                ' Each self-evaluation table has a building-level child and a unit-level child.
                ' The current, previous, one-before-previous and backup tables reuse the same two
                ' child names, so a reader can tell them apart only by their parent element.
                Dim xe住棟Node As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住棟)
                _selfEvaluationTableBuilding.AppendXml(xe住棟Node)
                XmlTools.AppendElementIsChild(xe自己評価一覧表, xe住棟Node)
                Dim xeユニットNode As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住戸)
                _selfEvaluationTables.AppendXml(xeユニットNode)
                XmlTools.AppendElementIsChild(xe自己評価一覧表, xeユニットNode)
                XmlTools.AppendElementIsChild(xeDatas, xe自己評価一覧表)

                '前回の自己評価一覧表
                Dim xe前回自己評価一覧表 As System.Xml.XmlElement = .CreateElement(XmlNodeName.前回の自己評価一覧表)
                Dim xe住棟Node2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住棟)
                ' This comes from the separate _lastSelfEvaluation* fields, not from the current
                ' tables.
                _lastSelfEvaluationTableBuilding.AppendXml(xe住棟Node2)
                XmlTools.AppendElementIsChild(xe前回自己評価一覧表, xe住棟Node2)
                Dim xeユニットNode2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住戸)
                _lastSelfEvaluationTables.AppendXml(xeユニットNode2)
                XmlTools.AppendElementIsChild(xe前回自己評価一覧表, xeユニットNode2)
                XmlTools.AppendElementIsChild(xeDatas, xe前回自己評価一覧表)

                '前回の自己評価一覧表 (一つ前)
                Dim xeSub前回自己評価一覧表 As System.Xml.XmlElement = .CreateElement(XmlNodeName.Sub前回の自己評価一覧表)
                Dim xeSub住棟Node2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住棟)
                ' This is a third generation of tables, taken from the _subLast* fields.
                _subLastSelfEvaluationTableBuilding.AppendXml(xeSub住棟Node2)
                XmlTools.AppendElementIsChild(xeSub前回自己評価一覧表, xeSub住棟Node2)
                Dim xeSubユニットNode2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住戸)
                _subLastSelfEvaluationTables.AppendXml(xeSubユニットNode2)
                XmlTools.AppendElementIsChild(xeSub前回自己評価一覧表, xeSubユニットNode2)
                XmlTools.AppendElementIsChild(xeDatas, xeSub前回自己評価一覧表)

                '修正履歴
                Dim xe修正履歴 As System.Xml.XmlElement = .CreateElement(XmlNodeName.修正履歴)
                ' This runs on the live collection before serialization, so whatever
                ' RemoveUndecidedItems discards is also gone from the open document, not just from
                ' the file.
                _revisionHistories.RemoveUndecidedItems()
                _revisionHistories.AppendXml(xe修正履歴)
                XmlTools.AppendElementIsChild(xeDatas, xe修正履歴)

                ' Only in 変更 mode are the pre-change application sheets written as a backup.
                If (_properties.ProjectFileMode = ProjectFileModeKeys.変更) Then
                    '変更前申請書関連
                    Dim xeバックアップ申請書1_2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.バックアップ申請書)
                    '変更前Properties
                    Dim xeバックアップProperties1_2 As System.Xml.XmlElement = .CreateElement(XmlNodeName.Properties)
                    ' The current _properties object is serialized a second time and appended
                    ' straight to xeDatas, not inside the backup element. In 変更 mode the data
                    ' element therefore holds two Properties children.
                    _properties.AppendXml(xeバックアップProperties1_2)
                    XmlTools.AppendElementIsChild(xeDatas, xeバックアップProperties1_2)

                    ' The element name comes from the current model's XmlElementName, but the
                    ' content comes from the backup model. Backup and current sheets therefore
                    ' share element names and differ only by their parent.
                    Dim xeバックアップ申請変更概要表 As System.Xml.XmlElement = .CreateElement(_applicationChangeOutline.XmlElementName)
                    _backupApplicationChangeOutline.AppendXml(xeバックアップ申請変更概要表)
                    XmlTools.AppendElementIsChild(xeバックアップ申請書1_2, xeバックアップ申請変更概要表)
                    Dim xeバックアップ申請概要書 As System.Xml.XmlElement = .CreateElement(_applicationSummary.XmlElementName)
                    _backupApplicationSummary.AppendXml(xeバックアップ申請概要書)
                    XmlTools.AppendElementIsChild(xeバックアップ申請書1_2, xeバックアップ申請概要書)
                    Dim xeバックアップ住棟については As System.Xml.XmlElement = .CreateElement(_applicationBuilding.XmlElementName)
                    _backupApplicationBuilding.AppendXml(xeバックアップ住棟については)
                    XmlTools.AppendElementIsChild(xeバックアップ申請書1_2, xeバックアップ住棟については)

                    XmlTools.AppendElementIsChild(xeDatas, xeバックアップ申請書1_2)
                End If
                ' This sits outside the 変更 block above, so the backup diagram is written in every
                ' mode.
                Dim xe変更前住戸構成図 As System.Xml.XmlElement = .CreateElement(XmlNodeName.バックアップ住戸構成図)
                _backupDiagramRoot.AppendXml(xe変更前住戸構成図)
                XmlTools.AppendElementIsChild(xeDatas, xe変更前住戸構成図)

                '変更前自己評価一覧表
                Dim xeバックアップ自己評価一覧表 As System.Xml.XmlElement = .CreateElement(XmlNodeName.バックアップ自己評価一覧表)
                Dim xeバックアップ住棟Node As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住棟)
                _backupSelfEvaluationTableBuilding.AppendXml(xeバックアップ住棟Node)
                XmlTools.AppendElementIsChild(xeバックアップ自己評価一覧表, xeバックアップ住棟Node)
                Dim xeバックアップユニットNode As System.Xml.XmlElement = .CreateElement(XmlNodeName.自己評価一覧表_住戸)
                _backupSelfEvaluationTables.AppendXml(xeバックアップユニットNode)
                XmlTools.AppendElementIsChild(xeバックアップ自己評価一覧表, xeバックアップユニットNode)
                XmlTools.AppendElementIsChild(xeDatas, xeバックアップ自己評価一覧表)

                '該当要素をルート要素に追加する
                XmlTools.AppendElementIsChild(xeRoot, xeDatas)

                '変更対象住戸
                If (_properties.ProjectFileMode <> ProjectFileModeKeys.新規) Then
                    ' The list of units to be changed is written in every mode except 新規.
                    Dim xe変更対象住戸 As System.Xml.XmlElement = .CreateElement(XmlNodeName.変更対象住戸)
                    _modifyRooms.AppendXml(xe変更対象住戸)
                    XmlTools.AppendElementIsChild(xeDatas, xe変更対象住戸)
                End If

                '変更内容一覧
                If (_properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _properties.ProjectFileMode = ProjectFileModeKeys.変更建設) Then
                    ' The list of changes from the design is written only in the construction
                    ' modes, 建設 and 変更建設.
                    Dim xe設計内容からの変更内容一覧 As System.Xml.XmlElement = .CreateElement(XmlNodeName.設計内容からの変更内容一覧)
                    _modifiedContentsItems.AppendXml(xe設計内容からの変更内容一覧)
                    XmlTools.AppendElementIsChild(xeDatas, xe設計内容からの変更内容一覧)
                End If

                '性能表示項目の選択情報
                Dim xe性能表示項目選択状態 As System.Xml.XmlElement = .CreateElement(XmlNodeName.性能表示項目選択状態)
                ' The evaluation-item selection states are the last section appended, in every
                ' mode.
                _evaluationItemSelectedStates.AppendXml(xe性能表示項目選択状態)
                XmlTools.AppendElementIsChild(xeDatas, xe性能表示項目選択状態)

            End With

            ' Ex01 holds the single failure for this save: an exception from writing, or the
            ' temporary-file failure. The shared message at the end reports it, and the return
            ' value depends on it.
            Dim Ex01 As System.Exception = Nothing

            'テンポラリファイルの取得
            Dim tmpFile As TemporaryFile = Root.TemporaryFiles.AddFile()
            ' When AddFile returns Nothing, nothing is written. The method skips to the Else
            ' branch, which turns that case into an error.
            If (tmpFile IsNot Nothing) Then

                Try
                    ' The plain XML is written to the temporary file first. Only that file is then
                    ' packed into filePath, so a failed XML write never touches the target file.
                    xd.Save(tmpFile.FullPath)

                    ' The extension comparison is case-sensitive, so these checks apply only to a
                    ' lower-case ".zallalor".
                    If (System.IO.Path.GetExtension(filePath) = ".zallalor") AndAlso (System.IO.File.Exists(tmpFile.FullPath) = False) Then
                        'XMLの保存不良？：ファイルは確かに存在している？
                        EndWaitCursor()
                        Dim msg As String = "xmlファイルの保存に失敗しました。" & vbCrLf & _
                                            "再度保存を行ってください。"
                        MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If

                    '保存前のファイル属性を取得
                    Dim OldFileAttributes As FileAttributes = FileAttributes.Normal

                    ' A read-only or hidden target could block the overwrite. Its attributes are
                    ' reset to Normal for the write and restored afterwards. A new file gets
                    ' Normal, because that is the default value of OldFileAttributes.
                    If System.IO.File.Exists(filePath) Then
                        OldFileAttributes = System.IO.File.GetAttributes(filePath)
                        System.IO.File.SetAttributes(filePath, FileAttributes.Normal)
                    End If
                    ZALLALOR.ZALLALORConstants.SaveZipFile(filePath, tmpFile.FullPath, "")
                    ' This line runs only after SaveZipFile returns normally. If the write throws,
                    ' the target keeps the Normal attributes set above.
                    System.IO.File.SetAttributes(filePath, OldFileAttributes)

                Catch ex As Exception
                    ' The exception is only recorded here. Temporary-file cleanup and the size
                    ' check still run before it is reported.
                    Ex01 = ex
                End Try

                If (tmpFile IsNot Nothing) Then
                    ' The temporary entry is removed from its owner collection and its file is
                    ' deleted. A failed delete is ignored, so a leftover temporary file cannot
                    ' turn a good save into a failure.
                    CType(tmpFile.OwnerCollection, Belsara.BaseCollections.TemporaryFiles).Remove(tmpFile)
                    If System.IO.File.Exists(tmpFile.FullPath) Then
                        Try
                            System.IO.File.Delete(tmpFile.FullPath)
                        Catch ex As Exception

                        End Try
                    End If
                    tmpFile = Nothing
                End If

                ' This runs even after an exception. An .zallalor result that is missing or under
                ' 1024 bytes is treated as a failed save, and the method returns False before the
                ' path or history is updated.
                If (System.IO.Path.GetExtension(filePath) = ".zallalor") Then
                    'ZIP保存の場合は、ファイル件名のチェックを行う。
                    Dim fi As New FileInfo(filePath)
                    ' A New FileInfo is never Nothing, so a missing file or one that is too short
                    ' is what reaches the warning. For example, a 600-byte result falls through
                    ' the empty branches to the message and returns False.
                    If (fi Is Nothing) Then
                    ElseIf (fi.Exists = False) Then
                    ElseIf (fi.Length < 1024) Then
                    Else
                        ' Jumping to the label skips the warning and return. Control continues to
                        ' the success handling below.
                        GoTo L_FILE_VALIDATE_SUCCESS
                    End If

                    ' If an exception was recorded and the file also fails this check, only this
                    ' warning is shown, not the exception text. If an older valid file of 1024
                    ' bytes or more is still there, the exception message below is shown instead.
                    EndWaitCursor()
                    Dim msg As String = "データが正しく保存されなかった可能性があります。" & vbCrLf & _
                                        "念のため再度保存を行ってください。"
                    MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
L_FILE_VALIDATE_SUCCESS:
                End If

                ' The document takes the new path and becomes writable only on success without
                ' cancelAddHistry. With cancelAddHistry set to True, the file is written but
                ' Me.FilePath stays unchanged.
                If (Ex01 Is Nothing) AndAlso (cancelAddHistry = False) Then
                    Me.FilePath = filePath
                    _fileReadOnly = False

                    ' Saving to _tempFilePath does not add an entry to the owner's file-access
                    ' history.
                    If filePath <> _tempFilePath Then
                        '保存成功
                        _ownerCollection.AddFileAccessHistry(filePath)
                    End If

                End If
            Else
                ' The temporary-file failure becomes an Exception so that it goes through the same
                ' error message as write failures.
                Ex01 = New Exception("テンポラリファイルの作成失敗")
            End If

            ' The wait cursor is ended before the modal box, as on the other failure paths.
            If Ex01 IsNot Nothing Then
                EndWaitCursor()
                Dim msg As String = "'" & filePath & "' に保存できませんでした。" & _
                                Environment.NewLine & Environment.NewLine & _
                                Ex01.Message
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' True means no exception was recorded. The early Return False paths above bypass this
            ' line.
            Return (Ex01 Is Nothing)
        End Function 'SaveDocument

#End Region

        ''' <summary>
        ''' ドキュメントファイルをロックする
        ''' </summary>
        ''' <returns>
        ''' ロックできたらTrue、失敗したらFalseを返す
        ''' </returns>
        ''' <remarks>
        ''' 他のプロジェクトやアプリケーションに読み取り専用で開かれている場合は、
        ''' ファイルのロックに失敗する
        ''' </remarks>
        Public Function LockDocumentFile() As Boolean
            ' This locks the file at the document's current path. After a save it is the path just
            ' written.
            Return LockDocumentFile(FilePath)
        End Function 'LockDocumentFile

        ''' <summary>
        ''' ドキュメントファイルをロックする
        ''' </summary>
        ''' <param name="filePath">
        ''' ロックを行うファイルのパス
        ''' </param>
        ''' <returns>
        ''' ロックできたらTrue、失敗したらFalseを返す
        ''' </returns>
        ''' <remarks>
        ''' 他のプロジェクトやアプリケーションに読み取り専用で開かれている場合は、
        ''' ファイルのロックに失敗する
        ''' </remarks>
        Protected Function LockDocumentFile(ByVal filePath As String) As Boolean

            ' The default is True. An empty path returns True after the old lock is released, so a
            ' document without a file counts as successfully locked.
            Dim ret As Boolean = True

            '既存のロックを解除する
            UnLockDocumentFile()

            'ロックを行うファイルが存在しない場合、即時リターン。
            If filePath.Length = 0 Then Return ret

            Try
                ' In writable mode the ReadWrite stream stays open in _documentFileLockFs with
                ' FileShare.Read. Other processes can still read the file but cannot open it for
                ' writing until UnLockDocumentFile.
                If IsFileReadOnly = False Then
                    'File.OpenWrite メソッドは、既存のファイルを開きます。
                    'つまり、ファイルが存在しない場合は、FileNotFoundException がスローされます。
                    'アクセス権を指定してファイルを開く必要がある場合は、FileStream コンストラクタ を使用してください。
                    _documentFileLockFs = New FileStream(filePath, FileMode.Open, FileAccess.ReadWrite, FileShare.Read)
                Else
                    'ファイルのロックを行うと、読み取り専用で開かれていても、他のアプリケーションから書き込みができない。
                    _documentFileLockFs = New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.Read)
                    ' In read-only mode the file is only opened and closed again. This proves it
                    ' can be read, but no stream stays open, so no lock is held afterwards.
                    _documentFileLockFs.Close()
                    _documentFileLockFs = Nothing
                End If
            Catch ex As Exception
                ' Any failure to open, such as a missing file or a sharing conflict with another
                ' writer, is reported as False rather than thrown.
                ret = False
            End Try

            Return ret
        End Function

        ''' <summary>
        ''' ドキュメントファイルのロックを解除する
        ''' </summary>
        Public Sub UnLockDocumentFile()
            ' Nothing is released for a document opened read-only, and a missing stream is
            ' skipped. Close errors are swallowed so that unlocking never throws.
            If Not _openAtReadOnly AndAlso _documentFileLockFs IsNot Nothing Then
                Try
                    _documentFileLockFs.Close()
                    _documentFileLockFs.Dispose()
                    _documentFileLockFs = Nothing
                Catch ex As Exception

                End Try
            End If
        End Sub

        ''' <summary>
        ''' ドキュメントをクローズする
        ''' </summary>
        ''' <remarks>
        ''' ドキュメントに変更があった場合は、確認を行う
        ''' </remarks>
        Public Function Close() As Boolean
            '一応、明示的にコールされる関数(コンソールアプリケーションからのコールなど）への対応
            UnLockDocumentFile()

            ' The lock is released before Close(True) may call Save, so the save does not run
            ' while this document still holds its own lock stream open on the same file.
            Return Close(True)
        End Function

        ''' <summary>
        ''' ドキュメントをクローズする
        ''' </summary>
        ''' <param name="saveChanges">
        ''' 保存するかどうか
        ''' </param>
        ''' <remarks>
        ''' ドキュメントに変更があった場合は、確認を行う
        ''' </remarks>
        Public Function Close(ByVal saveChanges As Boolean) As Boolean
            ' A save is attempted only when saving is requested and there are unsaved changes. If
            ' Save returns False, Dispose is skipped and False is returned. For example, with
            ' Saved = False and a failed save, the document stays open.
            Dim ret As Boolean = True
            If saveChanges AndAlso Not Saved Then
                ret = Save()
            End If
            If ret Then
                '正常に（変更を保存して）クローズした場合のみ、実行。
                Dispose(True)
            End If
            Return ret
        End Function

        ''' <summary>
        ''' Shadows hides the base member. Root is always taken from the owning collection.
        ''' </summary>
        Public Overridable Shadows ReadOnly Property Root() As Root
            Get
                Return _ownerCollection.Root
            End Get
        End Property

        Public ReadOnly Property Properties() As DocumentProperties
            Get
                Return _properties
            End Get
        End Property

        Public ReadOnly Property ControlConfig() As Belsara.ElTabelle.ControlConfig '初期設定済みのコントロールコレクション
            Get
                Return _controlConfig
            End Get
        End Property

        ''' <summary>
        ''' このドキュメント内のすべてのワークシート
        ''' </summary>
        Public ReadOnly Property WorkPages() As ZALLALOR.WorkPages
            Get
                Return _workPages
            End Get
        End Property

        ''' <summary>
        ''' 現在アクティブなワークシート
        ''' </summary>
        Public ReadOnly Property ActiveWorkPage() As ZALLALOR.WorkPage
            Get
                ' This returns Nothing instead of throwing when the worksheets have not been
                ' created.
                If _workPages Is Nothing Then Return Nothing
                Return _workPages.ActiveItem
            End Get
        End Property

        ''' <summary>
        ''' 設定されている住戸を列挙する
        ''' </summary>
        ''' <returns>ZALLALOR.DiagramRoomCollection</returns>
        Public ReadOnly Property DwellingUnits() As ZALLALOR.DiagramRoomCollection
            Get
                Return _diagramRoot.Rooms
            End Get
        End Property

        ''' <summary>
        ''' 設計内容に対する変更内容一覧の設定を行うコレクション
        ''' </summary>
        Public ReadOnly Property ModifiedContentsItems() As ModifiedContentsItemCollection
            Get
                Return _modifiedContentsItems
            End Get
        End Property

        Public ReadOnly Property UnitDocuments() As Dictionary(Of WorkPageKeys, GroupDocumentBase)
            Get
                Return _unitDocuments
            End Get
        End Property

        ''' <summary>
        ''' As the default property, Document(key) returns Nothing for a key with no unit document
        ''' instead of raising KeyNotFoundException.
        ''' </summary>
        Default Public ReadOnly Property GetUnitDocumentFromWorkPageKey(ByVal key As WorkPageKeys) As GroupDocumentBase
            Get
                Dim ret As GroupDocumentBase = Nothing
                If _unitDocuments.ContainsKey(key) Then
                    ret = _unitDocuments(key)
                End If
                Return ret
            End Get
        End Property

        Public ReadOnly Property EvaluationItemSelectedStates() As EvaluationItemSelectedStates
            Get
                Return _evaluationItemSelectedStates
            End Get
        End Property

        Public Sub CreateDefaultPlanContents()
            ' Default contents are created only for 新規 projects. In every other mode the method
            ' returns without touching any sheet.
            If _properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                Exit Sub
            End If

            '火災時の安全_自住戸火災時のデフォルト値作成
            CreateDefaultPlanContents_UnitFireAlarmOther()

            '火災時の安全_出火防止のデフォルト値作成
            CreateDefaultPlanContents_UnitFireSafety()

            '火災時の安全_避難安全_歩行距離のデフォルト値作成
            CreateDefaultPlanContents_UnitFireEscape()

            '火災時の安全_避難安全_ランクのデフォルト値作成
            CreateDefaultPlanContents_UnitFireRank()

            '高齢者等配慮_共用部分のデフォルト値作成
            CreateDefaultPlanContents_UnitOldPersonCommon()
        End Sub

        ''' <summary>
        ''' Collects every valid unit with at least one True entry in IsExitFloorList. It then takes
        ''' those units out of each group of the other-alarm sheet that does not hold the 該当なし key.
        ''' Finally it puts them all into the first group that does hold that key, creating that
        ''' group when none exists.
        ''' </summary>
        Private Sub CreateDefaultPlanContents_UnitFireAlarmOther()
            'バルコニーからの脱出、隔壁の設置が必要な住戸のデフォルト作成
            'まず、　バルコニーからの脱出、隔壁の設置が必要な住戸があるか確認
            Dim subDivisionRooms As New List(Of ZALLALOR.DiagramRoom)
            '住戸レベルでの計画を調べる 
            For Each r As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
                ' Units whose IsValidUnit is False are never collected, so they keep whatever
                ' grouping they already had.
                If r.IsValidUnit Then
                    Dim findExitFlg As Boolean = False
                    '住戸内に外部への出口が存在するか
                    For Each exitExists As KeyValuePair(Of ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions, Boolean) In r.IsExitFloorList
                        ' One True entry is enough. For example, a unit with entries {False, True}
                        ' is collected at its second entry.
                        If exitExists.Value Then
                            findExitFlg = True
                            Exit For
                        End If
                    Next
                    If findExitFlg Then
                        subDivisionRooms.Add(r)
                    End If
                End If
            Next
            ' With no qualifying unit the sheet is not touched at all, including PrintingFlg.
            If subDivisionRooms.Count > 0 Then
                Dim FSUnit As DocumentUnitFireSensorAlarmOther = _unitFireSensorAlarmOther
                ' PrintingFlg stays True while groups are activated and edited, and is cleared
                ' only at the end of the block.
                FSUnit.PrintingFlg = True
                Dim firstGroup As Group = Nothing
                For Each grp As Group In FSUnit.Groups
                    ' Each group is activated before its DataDictionary is read. After the loop,
                    ' the last group stays active.
                    grp.Activate()
                    Dim fillEx As Boolean = False
                    ' Groups whose data holds the 該当なし key keep their units. The first such group
                    ' becomes the target for all collected units.
                    If grp.DataDictionary.ContainsKey(CInt(DocumentUnitFireAlarmOtherKeys.該当なし)) = True Then
                        fillEx = True
                        If firstGroup Is Nothing Then firstGroup = grp
                    End If
                    If fillEx = False Then
                        '仕様に該当無しなので、負担感軽減されず
                        For Each r As ZALLALOR.DiagramRoom In subDivisionRooms
                            ' Removing only when the unit is present keeps the loop tolerant of
                            ' groups that never held it.
                            If grp.UnitList.Contains(r) Then
                                grp.UnitList.Remove(r)
                            End If
                        Next
                    End If
                Next

                ' When no group holds the 該当なし key, a fixed 該当なし group is created to receive the
                ' units.
                If firstGroup Is Nothing Then
                    ' The new group becomes the target for the collected units.
                    firstGroup = FSUnit.Groups.Add
                    ' If other groups already exist, the new group is moved before the group
                    ' returned by First. When it is the only group (Count = 1), no move is made.
                    If FSUnit.Groups.Count > 1 Then
                        firstGroup.MovePositionBefore(FSUnit.Groups.First)
                    End If
                    ' The new group is activated right before Summary, Fixed and SetValue are
                    ' applied. This follows the same activate-then-edit order as the loop above.
                    firstGroup.Activate()
                    firstGroup.Summary = "該当なし"
                    firstGroup.Fixed = True
                    FSUnit.SetValue(DocumentUnitFireAlarmOtherKeys.該当なし, "True")
                End If

                For Each r As ZALLALOR.DiagramRoom In subDivisionRooms
                    ' The Contains check keeps a unit from being added twice when it was already
                    ' in the target group.
                    If firstGroup.UnitList.Contains(r) = False Then
                        firstGroup.UnitList.Add(r)
                    End If
                Next
                FSUnit.PrintingFlg = False
                FSUnit = Nothing
            End If

        End Sub 'CreateDefaultPlanContents_UnitFireAlarmOther


    End Class 'Document
End Namespace 'Belsara.DocumentObjects
