Imports System.Xml
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
    Partial Public Class Document

#Region "XMLから読み込み"

        ''' <summary>
        ''' SaveDocument が Datas に書いた各要素を読み込む。読めなかった要素があれば False を返す。
        ''' </summary>
        Protected Function LoadDocument(ByVal version As String, ByVal xmlDocument As XmlDocument) As Boolean
            ' Collects the names of elements whose load threw. Only whether the list is empty
            ' reaches the caller.
            Dim failureNodes As New List(Of String)
            For Each node As XmlElement In XmlTools.GetChildElement(xmlDocument.DocumentElement, XmlNodeName.Datas).ChildNodes
                Try
                    ' An element whose name matches no Case is skipped and does not count as a
                    ' failure.
                    Select Case node.Name
                        Case XmlNodeName.Properties
                            _properties.LoadXml(node)
                        Case XmlNodeName.申請書
                            ' Only these five parts can receive children of the 申請書 element. The
                            ' backup element further down loads into three backup parts.
                            LoadParts(node, _applicationChangeOutline, _applicationSummary, _applicationBuilding, _applicationConstructionOutline, _applicationLiquefaction)
                        Case XmlNodeName.住戸構成図
                            _diagramRoot.LoadXml(node)
                        Case XmlNodeName.設計内容説明書_住棟
                            LoadParts(node, _buildingStructureReinforcedConcrete, _buildingStructureSteel, _buildingStructureWooden, _buildingFire, _buildingDeterioration, _buildingMaintenance, _buildingRenewal)
                        Case XmlNodeName.設計内容説明書_住戸
                            ' Distinct keeps a document object that is shared by several keys from
                            ' being loaded twice from the same element. ToArray turns the sequence
                            ' into the ParamArray argument.
                            LoadParts(node, _unitDocuments.Values.Distinct().ToArray())
                        Case XmlNodeName.開口部
                            _openings.LoadXml(node)
                        Case XmlNodeName.長期使用構造等
                            LoadParts(node, _longTermDeterioration, _longTermEarthquake, _longTermVariability, _longTermMaintenance, _longTermOldPerson, _longTermEco, _longTermApplication, _longTermForGovernment)
                        Case XmlNodeName.自己評価一覧表
                            LoadTables(node, _selfEvaluationTableBuilding, _selfEvaluationTables)
                        Case XmlNodeName.前回の自己評価一覧表
                            LoadTables(node, _lastSelfEvaluationTableBuilding, _lastSelfEvaluationTables)
                        Case XmlNodeName.Sub前回の自己評価一覧表
                            LoadTables(node, _subLastSelfEvaluationTableBuilding, _subLastSelfEvaluationTables)
                        Case XmlNodeName.修正履歴
                            _revisionHistories.LoadXml(node)
                        Case XmlNodeName.バックアップ申請書
                            LoadParts(node, _backupApplicationChangeOutline, _backupApplicationSummary, _backupApplicationBuilding)
                        Case XmlNodeName.バックアップ住戸構成図
                            _backupDiagramRoot.LoadXml(node)
                        Case XmlNodeName.バックアップ自己評価一覧表
                            LoadTables(node, _backupSelfEvaluationTableBuilding, _backupSelfEvaluationTables)
                        Case XmlNodeName.変更対象住戸
                            _modifyRooms.LoadXml(node)
                        Case XmlNodeName.設計内容からの変更内容一覧
                            _modifiedContentsItems.LoadXml(node)
                        Case XmlNodeName.性能表示項目選択状態
                            _evaluationItemSelectedStates.LoadXml(node)
                    End Select
                Catch
                    failureNodes.Add(node.Name)
                End Try
            Next
            ' For example, if only the 開口部 element throws, every other element is still loaded and
            ' the result is False.
            Return failureNodes.Count = 0
        End Function

        ''' <summary>各部の XmlElementName と同じ名前の子要素を、その部に読み込む</summary>
        Private Sub LoadParts(ByVal parent As XmlElement, ByVal ParamArray parts() As SimpleDocumentBase)
            ' Every child is compared with every part. A child whose name matches no part's
            ' XmlElementName is ignored, and one matching two parts is loaded into both.
            For Each child As XmlElement In parent.ChildNodes
                For Each part As SimpleDocumentBase In parts
                    If child.Name = part.XmlElementName Then part.LoadXml(child)
                Next
            Next
        End Sub

        ''' <summary>自己評価一覧表（住棟・住戸）の子要素を読み込む（空の表は書かれていない）</summary>
        Private Sub LoadTables(ByVal parent As XmlElement, ByVal building As SelfEvaluationTableBuilding, ByVal units As SelfEvaluationTableCollection)
            ' A missing table element leaves that table as it was before loading, because nothing
            ' calls LoadXml for it. The two If tests are separate, so each child is checked
            ' against both names.
            For Each child As XmlElement In parent.ChildNodes
                If child.Name = XmlNodeName.自己評価一覧表_住棟 Then building.LoadXml(child)
                If child.Name = XmlNodeName.自己評価一覧表_住戸 Then units.LoadXml(child)
            Next
        End Sub

#End Region

    End Class
End Namespace
