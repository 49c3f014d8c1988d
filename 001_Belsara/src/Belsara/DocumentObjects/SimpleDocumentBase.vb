' Holds one item's values as strings keyed by integers, plus description texts held in groups, and
' carries both to and from XML. The constructor creates the value dictionary and registers a
' single description group, グループ1, which _firstDescriptionItems also points at. LoadXml fills only
' groups that are already registered, so the set of groups is fixed by the constructor or by
' Import. The BaseGet and BaseSet methods wrap the value dictionary. AppendXml writes it as a
' Values element with one attribute per entry, and LoadXml reads that same layout back.
' UseDescription decides whether descriptions take part in either direction.
Namespace Belsara.DocumentObjects

    ''' <summary>
    ''' Derived classes set DisplayItemKey, which drives both DisplayItemName and XmlElementName,
    ''' and may override any of the Overridable members.
    ''' </summary>
    Public MustInherit Class SimpleDocumentBase


#Region " Constantes "

        ''' <summary>
        ''' キーヘッダー文字列
        ''' </summary>
        ''' <remarks>キーヘッダー文字列</remarks>
        Protected Const _keyHeader As String = "Key"
        ''' <summary>
        ''' 値キーヘッダー文字列
        ''' </summary>
        ''' <remarks>値キーヘッダー文字列</remarks>
        Protected Const _valueHeader As String = "Value"
        ''' <summary>
        ''' 説明文キーヘッダー文字列
        ''' </summary>
        ''' <remarks>説明文キーヘッダー文字列</remarks>
        Protected Const _descriptionHeader As String = "Description"

#End Region

        ''' <summary>
        ''' このコレクション項目が属しているドキュメント
        ''' </summary>
        ''' <remarks>このコレクション項目が属しているドキュメント</remarks>
        Protected _document As Document = Nothing
        ''' <summary>
        ''' 表示項目名称
        ''' </summary>
        ''' <remarks>この項目の表示名称</remarks>
        Protected _displayItemName As String = ""

        ''' <summary>表示項目キー</summary>
        Protected _displayItemKey As ZALLALOR.WorkPageKeys = ZALLALOR.WorkPageKeys.None


        Public Sub New(ByVal document As Document)
            _document = document
            'データディクショナリーの生成
            _dataDictionary = New Dictionary(Of Integer, String)
            ''記載者辞書を生成
            _descriptions = New Dictionary(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String))
            '記載者詳細辞書を生成
            _firstDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            ' Registering group 1 here lets the default key of DescriptionGroups resolve, and lets
            ' LoadXml accept group 1 data. The stored entry and _firstDescriptionItems are the
            ' same dictionary object.
            _descriptions.Add(DescriptionGroupKeys.グループ1, _firstDescriptionItems)
        End Sub

        ''' <summary>
        ''' Builds a new string character by character, putting replaceChar in place of each
        ''' character in the Unicode Private Use Area and copying every other character unchanged.
        ''' replaceChar may be longer than one character, so the result can be longer than target.
        ''' </summary>
        Public Overridable Function ReplaceInvalidChar(ByVal target As String, ByVal replaceChar As String) As String
            Dim value As String = String.Empty
            For i As Integer = 0 To target.Length - 1
                Dim cutStr As Char = target.Chars(i)
                ' The range U+E000 to U+F8FF is the Private Use Area of the Basic Multilingual
                ' Plane. For example, "A" & ChrW(&HE001) & "B" with "?" becomes "A?B".
                If (AscW(cutStr) >= &HE000) AndAlso (AscW(cutStr) <= &HF8FF) Then
                    value += replaceChar
                Else
                    value += CStr(cutStr)
                End If
            Next
            Return value
        End Function

        ''' <summary>
        ''' Returns True as soon as one non-empty value gives InstrExternalStr a result of zero or
        ''' more. Empty values are skipped, and an empty dictionary gives False.
        ''' </summary>
        Public Overridable Function IsIncludedInvalidChar() As Boolean
            Dim res As Boolean = False
            For Each pair In _dataDictionary
                If (pair.Value.Length > 0) AndAlso (ZALLALOR.ZALLALORConstants.InstrExternalStr(pair.Value) >= 0) Then
                    res = True
                    Exit For
                End If
            Next
            Return res
        End Function

#Region " Values メソッドまたはプロパティ "
        'Valuesはファイル記載時に必要とする
        '値キーでDictionaryを定義する
        Protected _dataDictionary As Dictionary(Of Integer, String) = Nothing
        ''' <summary>
        ''' 値の辞書を返します。
        ''' </summary>
        ''' <value></value>
        ''' <returns>値の辞書を返します。</returns>
        ''' <remarks>値の辞書を返します。</remarks>
        Public Overridable ReadOnly Property DataDictionary() As Dictionary(Of Integer, String)
            Get
                Return _dataDictionary
            End Get
        End Property
        ''' <summary>
        ''' 値の辞書をクリアします。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub Clear()
            ' Removes only the values. Description groups are left untouched; DescriptionsClear
            ' handles those.
            _dataDictionary.Clear()
        End Sub

#End Region

        ''' <summary>
        ''' 記載者情報
        ''' </summary>
        ''' <remarks>記載者情報</remarks>
#Region " Descriptions メソッドまたはプロパティ "
        'youryouはファイル記載時に必要とする
        '値キーでDictionaryを定義する
        Protected _descriptions As Dictionary(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String)) = Nothing
        ''' <summary>
        ''' 最初の記載者のDictionary
        ''' </summary>
        ''' <remarks>最初の記載者のDictionary</remarks>
        Protected _firstDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        ''' <summary>
        ''' 記載者の情報辞書を返します。
        ''' </summary>
        ''' <value></value>
        ''' <returns>記載者の情報辞書を返します。</returns>
        ''' <remarks>記載者の情報辞書を返します。</remarks>
        Public ReadOnly Property DescriptionGroups(Optional ByVal key As DescriptionGroupKeys = DescriptionGroupKeys.グループ1) As Dictionary(Of DescriptionItemKeys, String)
            Get
                ' Uses Item rather than TryGetValue, so a group key that was never registered
                ' raises KeyNotFoundException instead of returning Nothing.
                Return _descriptions.Item(key)
            End Get
        End Property
        ' DescriptionGroups の呼び出し側の別名
        Default Public ReadOnly Property Item(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Get
                ' Has the same lookup and the same exception behaviour as DescriptionGroups.
                Return DescriptionGroups(key)
            End Get
        End Property
        ''' <summary>
        ''' This function and the ones after it, down to DescriptionDictionary, all forward to
        ''' DescriptionGroups. They add no behaviour of their own.
        ''' </summary>
        Public Function Items(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        Public Function DescriptionItems(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        Public Function DescriptionGroup(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        Public Function Description(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        Public Function DescriptionGroupsList(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        Public Function DescriptionDictionary(ByVal key As DescriptionGroupKeys) As Dictionary(Of DescriptionItemKeys, String)
            Return DescriptionGroups(key)
        End Function
        ''' <summary>
        ''' 記載者の情報辞書を返します。
        ''' </summary>
        ''' <value></value>
        ''' <returns>記載者の情報辞書を返します。</returns>
        ''' <remarks>記載者の情報辞書を返します。</remarks>
        Public ReadOnly Property Descriptions() As Dictionary(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String))
            Get
                ' Returns the live dictionary, so callers that add or remove groups change what
                ' AppendXml writes and what LoadXml will accept.
                Return _descriptions
            End Get
        End Property


        ''' <summary>
        ''' Empties each group's items but keeps the group keys registered, so a later LoadXml can
        ''' still fill those groups.
        ''' </summary>
        Public Overridable Sub DescriptionsClear()
            For Each grp In _descriptions
                grp.Value.Clear()
            Next
        End Sub

        ''' <summary>
        ''' このコレクション項目が属しているドキュメント
        ''' </summary>
        ''' <value></value>
        ''' <returns>このコレクション項目が属しているドキュメント</returns>
        ''' <remarks>このコレクション項目が属しているドキュメント</remarks>
        Public ReadOnly Property Document() As Document
            Get
                Return _document
            End Get
        End Property

        ''' <summary>
        ''' When False, LoadXml skips the 記載図書 element and AppendXml does not write it. Values are
        ''' read and written either way.
        ''' </summary>
        Protected _useDescription As Boolean = True

        Protected Property UseDescription() As Boolean
            Get
                Return _useDescription
            End Get
            Set(ByVal value As Boolean)
                _useDescription = value
            End Set
        End Property

#End Region

#Region " Import, LoadXml, AppendXml メソッドまたはプロパティ "
        ''' <summary>
        ''' Replaces the values and the descriptions with copies of those in source. The
        ''' dictionaries are rebuilt, but the strings themselves are shared, which is harmless
        ''' because strings are immutable.
        ''' </summary>
        Public Overridable Sub Import(ByVal source As SimpleDocumentBase)
            'Values
            _dataDictionary.Clear()
            For Each pair In source.DataDictionary
                Me.DataDictionary.Add(pair.Key, pair.Value)
            Next
            '記載者
            Me._descriptions.Clear()
            ' Each group gets a newly created dictionary. Any group dictionary fetched earlier,
            ' including the one held in _firstDescriptionItems, is therefore no longer the one
            ' stored in _descriptions.
            For Each grp In source.Descriptions
                '各グループを追加
                Dim newGrp = New Dictionary(Of DescriptionItemKeys, String)
                Me._descriptions.Add(grp.Key, newGrp)
                For Each youryou In grp.Value
                    '各記載者の内容を追加
                    newGrp.Add(youryou.Key, youryou.Value)
                Next
            Next


        End Sub


        ''' <summary>
        ''' 指定された要素をもとにプロパティにデータをセットする。
        ''' </summary>
        ''' <param name="parent">データがセットされている要素</param>
        ''' <remarks>指定された要素をもとにプロパティにデータをセットする。</remarks>
        Public Overridable Sub LoadXml(ByVal parent As Xml.XmlElement)
            Dim ele As Xml.XmlElement
            Dim atr As Xml.XmlAttribute
            ' The loop variable is typed XmlElement, so every child node of parent must be an
            ' element. Children with other names fall through the Select and are ignored.
            For Each ele In parent.ChildNodes
                Select Case ele.Name
                    Case Belsara.DocumentObjects.Document.XmlNodeName.Values
                        For Each atr In ele.Attributes
                            ' The attribute name carries the key after the "Value" prefix. For
                            ' example, "Value12" gives Substring(5) = "12", which becomes key 12.
                            ' A suffix that is not numeric makes CInt throw.
                            Dim itemKey As Integer = CInt(atr.Name.Substring(_valueHeader.Length))
                            ' Uses Add, so a key already in the dictionary raises
                            ' ArgumentException. Call Clear first when reloading into an existing
                            ' object.
                            Me._dataDictionary.Add(itemKey, atr.Value)
                        Next
                    Case Belsara.DocumentObjects.Document.XmlNodeName.記載図書
                        If _useDescription = False Then
                            Exit Select
                        End If
                        'Descriptionを記録
                        Dim grpKey As DescriptionGroupKeys
                        For Each subele As Xml.XmlElement In ele.ChildNodes
                            ' Each child carries its group number in the Key attribute. For
                            ' example, Key="1" is cast to the enum value 1.
                            grpKey = CType(CInt(subele.GetAttribute(_keyHeader)), DescriptionGroupKeys)
                            ' Groups that are not registered are skipped without error, so data
                            ' for them is silently dropped.
                            If _descriptions.ContainsKey(grpKey) Then
                                For Each attr As Xml.XmlAttribute In subele.Attributes
                                    If attr.Name <> _keyHeader Then
                                        ' Every attribute except Key is read as "Value<n>" and
                                        ' becomes description item n. As with the values, a
                                        ' duplicate item key makes Add throw.
                                        Dim itemKey As DescriptionItemKeys = CType(CInt(attr.Name.Substring(_valueHeader.Length)), DescriptionItemKeys)
                                        _descriptions(grpKey).Add(itemKey, attr.Value)
                                    End If
                                Next
                            End If
                        Next

                End Select
            Next
        End Sub
        ''' <summary>
        ''' プロパティの内容を基にしたデータを要素に追加する。
        ''' </summary>
        ''' <param name="parent">データを追加する要素</param>
        ''' <remarks>プロパティの内容を基にしたデータを要素に追加する。</remarks>
        Public Overridable Sub AppendXml(ByVal parent As Xml.XmlElement)
            'Valuesを記録
            Dim valuesEle As Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, Belsara.DocumentObjects.Document.XmlNodeName.Values)
            ' The Values element is written even when the dictionary is empty. In that case it has
            ' no attributes, and LoadXml reads it back as no entries.
            For Each pair In _dataDictionary
                Belsara.Utilitys.XmlTools.AppendAttribute(valuesEle, _valueHeader & pair.Key.ToString, pair.Value)
            Next
            If _useDescription Then
                'Descriptionを記録
                Dim descriptionSetEle As Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, Belsara.DocumentObjects.Document.XmlNodeName.記載図書)
                For Each grp In _descriptions
                    '記載者ごとの要素を生成
                    Dim descriptionEle As Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(descriptionSetEle, _descriptionHeader)
                    ' Writes the group number as an integer, matching the CInt that LoadXml uses
                    ' when it reads the Key attribute.
                    Belsara.Utilitys.XmlTools.AppendAttribute(descriptionEle, _keyHeader, CInt(grp.Key).ToString())
                    '記載者の要素に内容を追加
                    For Each item As KeyValuePair(Of DescriptionItemKeys, String) In grp.Value
                        ' Item keys use the same "Value<n>" naming as the values, so LoadXml can
                        ' strip the prefix and recover n.
                        Belsara.Utilitys.XmlTools.AppendAttribute(descriptionEle, _valueHeader & CInt(item.Key).ToString(), item.Value)
                    Next
                Next
            End If
        End Sub

        ''' <summary>
        ''' 保存時にはその最後のRETURNコードは削除する
        ''' </summary>
        ''' <remarks>保存時にはその最後のRETURNコードは削除する</remarks>
        ''' <returns></returns>
        Protected Function CutLastCRLF(ByVal value As String) As String
            ' Strips trailing CRLF pairs repeatedly. For example, "abc" & vbCrLf & vbCrLf becomes
            ' "abc". A lone trailing vbLf or vbCr is kept, and an empty string is returned as it
            ' is.
            Do While value.Length >= vbCrLf.Length
                If value.Substring(value.Length - vbCrLf.Length) = vbCrLf Then
                    value = value.Substring(0, value.Length - vbCrLf.Length)
                Else
                    Exit Do
                End If
            Loop
            Return value
        End Function

#End Region

#Region " TextElementName メソッドまたはプロパティ "

        ''' <summary>
        ''' このアイテムの表示名
        ''' </summary>
        ''' <value></value>
        ''' <returns>このアイテムの表示名</returns>
        ''' <remarks>このアイテムの表示名</remarks>
        Public ReadOnly Property DisplayItemName() As String
            Get
                ' Derived from DisplayItemKey on every read, by looking the key up in the fixed
                ' DisplayItemTypes table and taking its Text.
                Return Belsara.FixedDataObjects.FixedDatas.DisplayItemTypes(Me.DisplayItemKey).Text
            End Get
        End Property

        ''' <value></value>
        ''' <returns>XML要素として保存する際のエレメント名</returns>
        ''' <remarks>XML要素として保存する際のエレメント名</remarks>
        Public Overridable ReadOnly Property XmlElementName() As String
            Get
                ' Passes the display name through CheckXmlElementNameText, so it changes whenever
                ' DisplayItemKey changes.
                Return ZALLALOR.ZALLALORConstants.CheckXmlElementNameText(DisplayItemName)
            End Get
        End Property

        ''' <summary>
        ''' 表示項目キー
        ''' </summary>
        ''' <value>表示項目キー</value>
        ''' <returns>現在の表示項目キー</returns>
        ''' <remarks>このコレクション項目の表示項目キー</remarks>
        Public Property DisplayItemKey() As ZALLALOR.WorkPageKeys
            Get
                Return Me._displayItemKey
            End Get
            Set(ByVal value As ZALLALOR.WorkPageKeys)
                _displayItemKey = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' 印刷中フラグ
        ''' </summary>
        ''' <remarks></remarks>
        Dim _printingFlg As Boolean = False
        ''' <summary>
        ''' 印刷中フラグを表す値を取得または設定します。
        ''' </summary>
        ''' <value></value>
        ''' <returns>印刷中フラグを返します。</returns>
        ''' <remarks>印刷中フラグを返します。</remarks>
        Public Property PrintingFlg() As Boolean
            Get
                ' Only stored here. No member of this class reads it.
                Return _printingFlg
            End Get
            Set(ByVal value As Boolean)
                _printingFlg = value
            End Set
        End Property

#Region "基本的なGetValue、SetValue"
        ''' <summary>
        ''' キーを指定して値を返します。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>キーを指定して値を返します。</remarks>
        Public Overridable Function BaseGetValue(ByVal key As Integer) As String
            Dim value As String = ""
            ' A missing key gives "" rather than Nothing, so callers cannot tell a missing key
            ' from a stored empty string. Use BaseTryGetValue or BaseContainsKey when that
            ' difference matters.
            If (Not _dataDictionary.TryGetValue(key, value)) Then value = ""
            Return value
        End Function
        ''' <summary>
        ''' キーを指定して整数を返します。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>キーを指定して値を返します。</remarks>
        Public Overridable Function BaseGetIntValue(ByVal key As Integer) As Integer
            Dim value As Integer = 0
            ' A failed parse leaves 0. For example, "12" gives 12, while "abc", "" or a missing
            ' key gives 0. A number outside the Integer range also gives 0.
            Integer.TryParse(BaseGetValue(key), value)
            Return value
        End Function
        ''' <summary>
        ''' キーを指定してBooleanを返します。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>キーを指定して値を返します。</remarks>
        Public Overridable Function BaseGetBoolValue(ByVal key As Integer) As Boolean
            Dim value As Boolean = False
            ' Only strings that Boolean.TryParse accepts, such as "True" or "false", give a real
            ' result. "1", "" or a missing key gives False.
            Boolean.TryParse(BaseGetValue(key), value)
            Return value
        End Function
        ''' <summary>
        ''' キーを指定して値を返します。TryGetValueと同じ動作です。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>キーを指定して値を返します。</remarks>
        Public Overridable Function BaseTryGetValue(ByVal key As Integer, ByRef value As String) As Boolean
            Return _dataDictionary.TryGetValue(key, value)
        End Function
        ''' <summary>
        ''' キーを指定し、値をセットします。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <param name="value">セットする値</param>
        ''' <remarks>キーを指定し、値をセットします。</remarks>
        Public Overridable Sub BaseSetValue(ByVal key As Integer, ByVal value As String)
            With Me._dataDictionary
                ' Trailing CRLFs are trimmed before the value is stored, so values read back never
                ' end in vbCrLf. Passing Nothing here makes CutLastCRLF throw.
                value = Me.CutLastCRLF(value)
                If .ContainsKey(key) Then
                    .Item(key) = value
                Else
                    .Add(key, value)
                End If
            End With
        End Sub

        ''' <summary>
        ''' キーを指定し、値を削除します。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <remarks>キーを指定し、値を削除します。</remarks>
        Public Overridable Sub BaseRemoveValue(ByVal key As Integer)
            With Me._dataDictionary
                ' Removing a key that is absent does nothing and raises no error.
                If .ContainsKey(key) Then
                    .Remove(key)
                End If
            End With
        End Sub

        ''' <summary>
        '''  キーが存在するかを確認します。
        ''' </summary>
        ''' <param name="key">キー文字列</param>
        ''' <remarks>キーが存在するかを確認します。</remarks>
        Public Overridable Function BaseContainsKey(ByVal key As Integer) As Boolean
            Return _dataDictionary.ContainsKey(key)
        End Function
#End Region
    End Class

End Namespace
