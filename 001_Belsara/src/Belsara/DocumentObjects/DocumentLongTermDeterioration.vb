' Keeps the entries of the 長期_構造躯体等劣化 work page for one Document, keyed by
' DocumentLongTermDeteriorationKeys, on top of SimpleDocumentBase, whose _dataDictionary and
' _descriptions hold the data. The constructor switches descriptions on, sets the page key and
' registers two extra description groups. The typed accessors then forward enum keys to the base's
' generic Base* methods. RemoveRange clears a span of keys, and IsInputConteints reports whether
' anything has been entered for the items that belong to a given construction type.
Namespace Belsara.DocumentObjects

    ''' <summary>長期・構造躯体等の劣化対策</summary>
    Public Class DocumentLongTermDeterioration
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' The constructor sets this to the very dictionary it adds to _descriptions under グループ2,
        ''' so writes through this field and through _descriptions reach the same entries;
        ''' _3rdDescriptionItems does the same for グループ3. Both stay Nothing only until the
        ''' constructor runs.
        ''' </summary>
        Protected _2ndDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _3rdDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_構造躯体等劣化
            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Deletes every declared key from the lower to the higher of the two arguments, both ends
        ''' included, whichever order they come in; keys that are not present are skipped.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermDeteriorationKeys, ByVal endKey As DocumentLongTermDeteriorationKeys)
            ' IIf evaluates to Object and is converted back to the enum; with the next line this
            ' puts the smaller key in StartIndex and the larger in EndIndex, and when both are
            ' equal only that one key is affected.
            Dim StartIndex As DocumentLongTermDeteriorationKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermDeteriorationKeys = IIf(endKey > startKey, endKey, startKey)
            ' Enum.GetValues returns the declared members sorted by the unsigned magnitude of
            ' their values, which lets the loop stop early; a key stored under an integer that has
            ' no enum member is never visited and so survives.
            For Each Key As DocumentLongTermDeteriorationKeys In [Enum].GetValues(GetType(DocumentLongTermDeteriorationKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                ' The test comes after the removal, so EndIndex itself is removed too: for members
                ' valued 3, 4 and 5, RemoveRange(5, 3) removes all three that are present, then
                ' stops.
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        ''' <summary>
        ''' Each typed overload only adapts the enum key; how a missing key or unparsable text is
        ''' handled is decided by the base method.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentLongTermDeteriorationKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermDeteriorationKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermDeteriorationKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermDeteriorationKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermDeteriorationKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

        ''' <summary>
        ''' Collects the keys that belong to constructionKey, then returns True on the first one
        ''' present in the data, whatever its value, so even an empty string counts as input;
        ''' returns False when none is present.
        ''' </summary>
        Public Function IsInputConteints(ByVal constructionKey As Belsara.FixedDataObjects.ConstructionTypeKeys) As Boolean
            Dim itemList As New List(Of DocumentLongTermDeteriorationKeys)
            Select Case constructionKey
                Case Belsara.FixedDataObjects.ConstructionTypeKeys.鉄筋
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_同等性証明)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_50以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_45以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_50以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                Case Belsara.FixedDataObjects.ConstructionTypeKeys.鉄骨
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間有効高さ330mm以上)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_小屋浦空間ごとに点検口設置)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_防錆措置_防錆の追加措置)
                    itemList.Add(DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書)
                Case Belsara.FixedDataObjects.ConstructionTypeKeys.木造
                    itemList.Add(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置)
                    itemList.Add(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間有効高さ330mm以上)
                    itemList.Add(DocumentLongTermDeteriorationKeys.木造_床下措置_小屋浦空間ごとに点検口設置)
                    itemList.Add(DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書)
                ' Construction types without a key list never count as entered.
                Case Else
                    Return False
            End Select
            ' Looks up through the owning document's LongTermDeterioration rather than Me's own
            ' _dataDictionary, so the result describes whichever instance that property returns.
            With Me._document.LongTermDeterioration
                For Each key As DocumentLongTermDeteriorationKeys In itemList
                    If .DataDictionary.ContainsKey(key) Then Return True
                Next
            End With
            Return False
        End Function
    End Class

End Namespace
