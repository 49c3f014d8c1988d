' Stores the 長期_可変性 work page on GroupDocumentBase, where repeated groups and layers of the same
' items share one integer-keyed _dataDictionary. GetDataKey packs a group index, a layer index and
' an item key into that stored key. The constructor fixes the item list that OffsetKeys exposes.
' The accessors read and write _dataDictionary directly instead of going through base helpers.
' Import copies values and descriptions itself, while LoadXml and AppendXml handle the values and
' then call the base implementation.
Namespace Belsara.DocumentObjects

    ''' <summary>長期・可変性</summary>
    Public Class DocumentLongTermVariability
        Inherits GroupDocumentBase

        ''' <summary>
        ''' Item keys in a fixed order, filled once in the constructor and handed out as the same
        ''' list object through OffsetKeys.
        ''' </summary>
        Private _offsetKeys As List(Of DocumentLongTermVariabilityKeys) = Nothing

#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_可変性

            _offsetKeys = New List(Of DocumentLongTermVariabilityKeys)
            With _offsetKeys
                .Add(DocumentLongTermVariabilityKeys.タイプ名)
                .Add(DocumentLongTermVariabilityKeys.最終グループ番号)
                .Add(DocumentLongTermVariabilityKeys.住戸Key)
                .Add(DocumentLongTermVariabilityKeys.設計内容の要約)
                .Add(DocumentLongTermVariabilityKeys.層数)
                .Add(DocumentLongTermVariabilityKeys.行番号)
                .Add(DocumentLongTermVariabilityKeys.階高)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_対象住戸床レベル差)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_上階床レベル差)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_上階スラブ符号)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_上階床厚)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_設計値)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_低減値)
                .Add(DocumentLongTermVariabilityKeys.躯体天井高_表示値)
                .Add(DocumentLongTermVariabilityKeys.最低部室_対象住戸床レベル差)
                .Add(DocumentLongTermVariabilityKeys.最低部室_上階床レベル差)
                .Add(DocumentLongTermVariabilityKeys.最低部室_上階スラブ符号)
                .Add(DocumentLongTermVariabilityKeys.最低部室_上階梁成床厚)
                .Add(DocumentLongTermVariabilityKeys.最低部室_内法高さ_設計値)
                .Add(DocumentLongTermVariabilityKeys.最低部室_内法高さ_低減値)
                .Add(DocumentLongTermVariabilityKeys.最低部室_内法高さ_表示値)
                .Add(DocumentLongTermVariabilityKeys.最低部室_部位_梁)
                .Add(DocumentLongTermVariabilityKeys.最低部室_部位_傾斜屋根)
                .Add(DocumentLongTermVariabilityKeys.最低部室_部位_その他)
                .Add(DocumentLongTermVariabilityKeys.住戸専用部_壁の有無)
                .Add(DocumentLongTermVariabilityKeys.住戸専用部_柱の有無)
            End With
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Only declared members are visited, so keys built by GetDataKey that have no matching
        ''' enum member stay in place; declared members in the span are removed inclusively.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermVariabilityKeys, ByVal endKey As DocumentLongTermVariabilityKeys)
            Dim StartIndex As DocumentLongTermVariabilityKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermVariabilityKeys = IIf(endKey > startKey, endKey, startKey)
            For Each Key As DocumentLongTermVariabilityKeys In [Enum].GetValues(GetType(DocumentLongTermVariabilityKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        ''' <summary>
        ''' Clears the values only; _descriptions and _offsetKeys are left as they are.
        ''' </summary>
        Public Overrides Sub Clear()
            _dataDictionary.Clear()
        End Sub
        ''' <summary>
        ''' Replaces this page's values and descriptions with copies of source's; because both
        ''' dictionaries are cleared first, each Add gets a key that is unique within source.
        ''' </summary>
        Public Overrides Sub Import(ByVal source As SimpleDocumentBase)
            ' 値
            Me._dataDictionary.Clear()
            For Each Pair As KeyValuePair(Of Integer, String) In source.DataDictionary
                Me._dataDictionary.Add(Pair.Key, Pair.Value)
            Next Pair
            ' 説明欄
            Me._descriptions.Clear()
            For Each Pair As KeyValuePair(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String)) In source.Descriptions
                ' Each group gets a fresh inner dictionary, so later edits to source's
                ' descriptions do not reach this copy.
                Dim ItemDictionary As New Dictionary(Of DescriptionItemKeys, String)
                Me._descriptions.Add(Pair.Key, ItemDictionary)
                For Each SourcePair As KeyValuePair(Of DescriptionItemKeys, String) In Pair.Value
                    ItemDictionary.Add(SourcePair.Key, SourcePair.Value)
                Next SourcePair
            Next Pair
        End Sub
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            ' 値
            For Each Node As System.Xml.XmlElement In parent.ChildNodes
                Select Case Node.Name
                    Case Document.XmlNodeName.Values
                        Dim Key As Integer
                        For Each Attribute As System.Xml.XmlAttribute In Node.Attributes
                            ' Strips the _valueHeader prefix from the attribute name and parses
                            ' the rest with CInt, the reverse of AppendXml. The data is not
                            ' cleared first and Add is used, so a key already present raises an
                            ' error, and a non-numeric suffix fails to convert.
                            Key = CInt(Attribute.Name.Substring(Me._valueHeader.Length))
                            Me._dataDictionary.Add(Key, Attribute.Value)
                        Next Attribute
                End Select
            Next Node
            ' 説明欄
            MyBase.LoadXml(parent)
        End Sub
        ''' <summary>
        ''' Writes one Values element with an attribute per entry, named _valueHeader plus the
        ''' integer key; key 1445, for example, becomes _valueHeader followed by 1445, which LoadXml
        ''' parses back.
        ''' </summary>
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            Dim Node As System.Xml.XmlElement = Utilitys.XmlTools.AppendElement(parent, Document.XmlNodeName.Values)
            For Each Pair As KeyValuePair(Of Integer, String) In Me._dataDictionary
                Utilitys.XmlTools.AppendAttribute(Node, Me._valueHeader & Pair.Key.ToString(), Pair.Value)
            Next Pair
            MyBase.AppendXml(parent)
        End Sub
#End Region
        ''' <summary>
        ''' Returns the internal list itself, so changes a caller makes alter this instance's
        ''' offsets.
        ''' </summary>
        Public ReadOnly Property OffsetKeys() As List(Of DocumentLongTermVariabilityKeys)
            Get
                Return Me._offsetKeys
            End Get
        End Property
        ''' <summary>
        ''' Groups are 200 apart and layers 40 apart above a base of 1000: group 2, layer 1, item
        ''' value 5 gives 1000 + 400 + 40 + 5 = 1445. Five layers (0 to 4) fit in a group before
        ''' overlapping the next one, provided item values stay under 40.
        ''' </summary>
        Public Function GetDataKey(ByVal groupIndex As Integer, _
                            ByVal dataIndex As DocumentLongTermVariabilityKeys, _
                            Optional layerIndex As Integer = 0) As DocumentLongTermVariabilityKeys
            Return 1000 + (groupIndex * 200) + (layerIndex * 40) + dataIndex
        End Function
        Public Function GetValue(ByVal key As DocumentLongTermVariabilityKeys) As String
            Dim temp As String = ""
            ' Dictionary.TryGetValue leaves temp as Nothing on a miss, so it is reset to make an
            ' absent key read as an empty string.
            If Me._dataDictionary.TryGetValue(key, temp) = False Then
                temp = ""
            End If
            Return temp
        End Function
        Public Function GetIntValue(ByVal key As DocumentLongTermVariabilityKeys) As Integer
            Dim value As Integer = 0
            ' Absent keys and non-integer text both give 0, because TryParse sets value to 0 when
            ' it fails.
            Integer.TryParse(Me.GetValue(key), value)
            Return value
        End Function
        Public Function GetBoolValue(ByVal key As DocumentLongTermVariabilityKeys) As Boolean
            Dim value As Boolean = False
            ' Only True or False text, in any case, parses; anything else, including 1, gives
            ' False.
            Boolean.TryParse(Me.GetValue(key), value)
            Return value
        End Function
        ''' <summary>
        ''' Unlike GetValue, a miss leaves value as Nothing and returns False.
        ''' </summary>
        Public Overloads Function TryGetValue(ByVal key As DocumentLongTermVariabilityKeys, ByRef value As String) As Boolean
            Return Me._dataDictionary.TryGetValue(key, value)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermVariabilityKeys, ByVal value As String)
            ' Inserts or overwrites, so repeated calls keep one entry per key.
            With Me._dataDictionary
                If .ContainsKey(key) Then
                    .Item(key) = value
                Else
                    .Add(key, value)
                End If
            End With
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermVariabilityKeys)
            With Me._dataDictionary
                ' Removing an absent key is a no-op.
                If .ContainsKey(key) Then
                    .Remove(key)
                End If
            End With
        End Sub
    End Class

End Namespace
