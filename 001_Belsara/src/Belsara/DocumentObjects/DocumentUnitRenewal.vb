' Keeps unit renewal values as strings in the inherited data dictionary. Each value is addressed
' by a key that GetDataKey packs from a group index, a layer index and one of the offsets listed
' in OffsetKeys. Values come in by copying another document in Import or by reading the Values
' element in LoadXml. They go out through AppendXml, whose attribute names LoadXml parses back
' into keys. The typed getters turn a missing or unparsable entry into an empty string, zero or
' False, while TryGetValue lets a caller tell a missing entry apart.
Namespace Belsara.DocumentObjects
    Public Class DocumentUnitRenewal
        Inherits GroupDocumentBase

        ''' <summary>
        ''' Offsets in the order the constructor adds them; OffsetKeys hands out this same list, so
        ''' a caller that edits it changes it for this document.
        ''' </summary>
        Private _offsetKeys As List(Of DocumentUnitRenewalKeys) = Nothing
        Sub New(ByVal document As Document)
            MyBase.New(document)
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_更新対策
            _offsetKeys = New System.Collections.Generic.List(Of DocumentUnitRenewalKeys)
            With _offsetKeys
                .Add(DocumentUnitRenewalKeys.タイプ名)
                .Add(DocumentUnitRenewalKeys.最終グループ番号)
                .Add(DocumentUnitRenewalKeys.住戸Key)
                .Add(DocumentUnitRenewalKeys.設計内容の要約)
                .Add(DocumentUnitRenewalKeys.層数)
                .Add(DocumentUnitRenewalKeys.行番号)
                .Add(DocumentUnitRenewalKeys.設計内容数)
                .Add(DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差)
                .Add(DocumentUnitRenewalKeys.躯体天井高_上階床レベル差)
                .Add(DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号)
                .Add(DocumentUnitRenewalKeys.躯体天井高_上階床厚)
                .Add(DocumentUnitRenewalKeys.低減値)
                .Add(DocumentUnitRenewalKeys.躯体天井高_低減値)
                .Add(DocumentUnitRenewalKeys.躯体天井高_表示値)
                .Add(DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差)
                .Add(DocumentUnitRenewalKeys.最低部室_上階床レベル差)
                .Add(DocumentUnitRenewalKeys.最低部室_上階スラブ符号)
                .Add(DocumentUnitRenewalKeys.最低部室_上階梁成床厚)
                .Add(DocumentUnitRenewalKeys.最低部室_内法高さ_設計値)
                .Add(DocumentUnitRenewalKeys.最低部室_内法高さ_低減値)
                .Add(DocumentUnitRenewalKeys.最低部室_内法高さ_表示値)
                .Add(DocumentUnitRenewalKeys.最低部室_部位_梁)
                .Add(DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根)
                .Add(DocumentUnitRenewalKeys.最低部室_部位_その他)
                .Add(DocumentUnitRenewalKeys.住戸専用部_壁の有無)
                .Add(DocumentUnitRenewalKeys.住戸専用部_柱の有無)
            End With
        End Sub

        Public Overrides Sub Import(ByVal source As SimpleDocumentBase)
            '' Value の読取り
            Me._dataDictionary.Clear()
            For Each de In source.DataDictionary
                Me._dataDictionary.Add(de.Key, de.Value)
            Next
            '' DescriptionItem の読取り
            Me._descriptions.Clear()
            For Each de In source.Descriptions
                ' A new inner dictionary per description group keeps later edits here from
                ' reaching the source's inner dictionaries.
                Dim dicd As New Dictionary(Of DescriptionItemKeys, String)
                Me._descriptions.Add(de.Key, dicd)
                For Each e In de.Value
                    dicd.Add(e.Key, e.Value)
                Next
            Next
        End Sub

        ''' <summary>住戸内のデータを識別するキーのためのオフセット キー</summary>
        Public ReadOnly Property OffsetKeys() As List(Of DocumentUnitRenewalKeys)
            Get
                Return Me._offsetKeys
            End Get
        End Property
        ''' <summary>データ キーを取得します</summary>
        ''' <param name="dataIndex">データを識別する番号</param>
        ''' <param name="groupIndex">グループを識別する番号</param>
        ''' <param name="layerIndex">階層を識別する番号</param>
        Public Function GetDataKey(ByVal groupIndex As Integer, ByVal dataIndex As DocumentUnitRenewalKeys, Optional ByVal layerIndex As Integer = 0) As DocumentUnitRenewalKeys
            ' Each group spans 200 key values from 100 and each layer 40 within it: groupIndex 2,
            ' layerIndex 1 and an offset of value 5 give 100 + 400 + 40 + 5 = 545. Keys stay
            ' distinct only while the offset is below 40 and layerIndex * 40 + offset stays below
            ' 200.
            Return CType(100 + groupIndex * 200 + layerIndex * 40 + dataIndex, DocumentUnitRenewalKeys)
        End Function
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            With parent
                Dim eChild As Xml.XmlElement
                For Each eChild In .ChildNodes
                    Select Case eChild.Name
                        Case Document.XmlNodeName.Values
                            '' Value の読取り
                            Dim aAttr As Xml.XmlAttribute
                            For Each aAttr In eChild.Attributes
                                ' Each attribute name is the value header followed by the key, as
                                ' AppendXml writes it. The header is cut off and the rest
                                ' converted with CInt, so a non-numeric remainder throws, and Add
                                ' expects the key not to be present yet.
                                Dim index As Integer = CInt(aAttr.Name.Substring(Me._valueHeader.Length))
                                Me._dataDictionary.Add(index, aAttr.Value)
                            Next
                    End Select
                Next
            End With
            MyBase.LoadXml(parent)
        End Sub
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            Dim eValues As Xml.XmlElement
            eValues = Utilitys.XmlTools.AppendElement(parent, Document.XmlNodeName.Values)
            '' Value の追加
            For Each valueItem In Me._dataDictionary
                Utilitys.XmlTools.AppendAttribute(eValues, Me._valueHeader & valueItem.Key.ToString, valueItem.Value)
            Next
            MyBase.AppendXml(parent)
        End Sub

        Public Function GetValue(ByVal key As DocumentUnitRenewalKeys) As String
            Dim result As String = ""
            ' Dictionary.TryGetValue sets the out value to Nothing on a miss, so it is reset here
            ' to make a missing key read as an empty string.
            If Me._dataDictionary.TryGetValue(key, result) = False Then result = ""
            Return result
        End Function
        Public Function GetIntValue(ByVal key As DocumentUnitRenewalKeys) As Integer
            Dim result As Integer = 0
            ' TryParse writes 0 when parsing fails, so a missing key or text such as "12.5" yields
            ' 0.
            Integer.TryParse(Me.GetValue(key), result)
            Return result
        End Function
        Public Function GetBoolValue(ByVal key As DocumentUnitRenewalKeys) As Boolean
            Dim result As Boolean = False
            ' Only "True" or "False", in any letter case, parse; a missing key or text such as "1"
            ' yields False.
            Boolean.TryParse(GetValue(key), result)
            Return result
        End Function
        Public Function TryGetValue(ByVal key As DocumentUnitRenewalKeys, ByRef value As String) As Boolean
            Return Me._dataDictionary.TryGetValue(key, value)
        End Function
        Public Sub SetValue(ByVal key As DocumentUnitRenewalKeys, ByVal value As String)
            With Me._dataDictionary
                ' An existing entry is overwritten rather than added, so repeated calls with one
                ' key never throw.
                If .ContainsKey(key) Then
                    .Item(key) = value
                Else
                    .Add(key, value)
                End If
            End With
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentUnitRenewalKeys)
            With Me._dataDictionary
                If .ContainsKey(key) Then .Remove(key)
            End With
        End Sub

    End Class
End Namespace
