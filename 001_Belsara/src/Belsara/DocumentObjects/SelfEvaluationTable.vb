' Holds one self-evaluation supplementary table: an optional DiagramRoom and a dictionary of
' string values keyed by SelfEvaluationItemKeys. Values enter through SetValue, Import or LoadXml,
' and they are read back as raw strings, integers or booleans, or joined through the default
' CombinedValue property. LoadXml resolves the room by its key in the owning document's
' DiagramRoot.Rooms and rebuilds the dictionary from attributes whose names carry a Value prefix.
' AppendXml writes both back only when a room is set. GetWorkPageKeyFromSelfEvaluationItemKey maps
' an item key to its worksheet key, matching either single members or ranges of underlying
' numbers.
Imports ZALLALOR
Imports System.Xml
Imports Belsara.Utilitys.XmlTools

Namespace Belsara.DocumentObjects

    ''' <summary> 居住性能自己評価補足図表クラス </summary>
    Public Class SelfEvaluationTable
        Inherits DocumentDataCountKeyObjectItemBase(Of SelfEvaluationTableCollection, SelfEvaluationTable)

        ''' <summary> 値ヘッダテキスト </summary>
        Private Const _valueHeader As String = "Value"
        ''' <summary> 部屋キーテキスト </summary>
        Private Const _roomKey As String = "RoomKey"

        ''' <summary> データ辞書 </summary>
        Private _dataDictionary As Dictionary(Of SelfEvaluationItemKeys, String) = Nothing
        ''' <summary> 部屋 </summary>
        Private _room As DiagramRoom = Nothing

        ' ******************************************************************
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection">所有者</param>
        ''' <param name="key">キー</param>
        ' ******************************************************************
        Public Sub New(ByVal ownerCollection As SelfEvaluationTableCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)

            ' The dictionary exists from construction on, so the accessors, Import and LoadXml can
            ' use it straight away.
            _dataDictionary = New Dictionary(Of SelfEvaluationItemKeys, String)
        End Sub

        ' ******************************************************************
        ''' <summary>
        ''' DiagramRoomを取得または設定します
        ''' </summary>
        ''' <returns>DiagramRoomをSelfEvaluationTable</returns>
        ' ******************************************************************
        Public Property Room() As DiagramRoom
            Get
                Return _room
            End Get
            Set(ByVal value As Diagramroom)
                _room = value
            End Set
        End Property

        ' ******************************************************************
        ''' <summary>
        ''' データ辞書を取得します
        ''' </summary>
        ''' <returns>データ辞書</returns>
        ' ******************************************************************
        Public ReadOnly Property DataDictionary() As Dictionary(Of SelfEvaluationItemKeys, String)
            Get
                ' Returned by reference, so callers can change the table's values directly without
                ' going through SetValue.
                Return _dataDictionary
            End Get
        End Property

        Public Overrides Sub Import(ByVal item As SelfEvaluationTable)
            MyBase.Import(item)
            ' Import replaces rather than merges: entries are cleared first, then each key and
            ' value string is copied from the source, and the Room reference is shared with the
            ' source.
            _dataDictionary.Clear()
            Dim p As KeyValuePair(Of SelfEvaluationItemKeys, String)
            For Each p In item.DataDictionary
                _dataDictionary.Add(p.Key, p.Value)
            Next
            _room = item.Room
        End Sub

        Public Function GetSecurityItemKey(ByVal floorIndex As Integer, ByVal itemKey As SelfEvaluationItemKeys) As SelfEvaluationItemKeys
            ' Shifts an item key by 20 for each floor above the first. For example, floorIndex 1
            ' leaves itemKey unchanged, and floorIndex 3 turns an item key of value 900 into 940.
            ' The result is not checked against the defined enum members.
            Return CType(itemKey + (floorIndex - 1) * 20, SelfEvaluationItemKeys)
        End Function


        ''' <summary>
        ''' Default property taking the separator, so table(", ") joins every stored value in
        ''' dictionary enumeration order. For example, values "A" and "B" with "/" give "A/B", a
        ''' single value gives itself, and an empty dictionary gives "".
        ''' </summary>
        Default Public ReadOnly Property CombinedValue(ByVal separator As String) As String
            Get
                Dim result As String = ""
                Dim isFirst As Boolean = True
                Dim value As String
                For Each value In _dataDictionary.Values

                    ' The separator goes before every value except the first, so none trails the
                    ' result.
                    If Not isFirst Then
                        result &= separator
                    Else
                        isFirst = False
                    End If

                    result &= value
                Next
                Return result
            End Get
        End Property


        ' ******************************************************************
        ''' <summary>
        ''' 居住性能自己評価の項目からワークシートのキーを取得します
        ''' </summary>
        ''' <param name="selfEvaluationItemKey">居住性能自己評価の項目キー</param>
        ''' <returns>ワークシートキー</returns>
        ' ******************************************************************
        Public Function GetWorkPageKeyFromSelfEvaluationItemKey(ByVal selfEvaluationItemKey As SelfEvaluationItemKeys) As WorkPageKeys

            ' The first matching Case wins, and numeric ranges are inclusive bounds on the enum's
            ' underlying value. For example, an item with value 302 falls in 300 To 364 and yields
            ' 住戸_更新対策.
            Select Case selfEvaluationItemKey
                Case SelfEvaluationItemKeys.火災_感知警報_自住戸
                    Return WorkPageKeys.住戸_火災_感知警報_自住戸
                Case SelfEvaluationItemKeys.火災_感知警報_他住戸
                    Return WorkPageKeys.住戸_火災_感知警報_他住戸
                Case SelfEvaluationItemKeys.火災_避難_排煙形式
                    Return WorkPageKeys.住戸_火災_排煙形式
                Case SelfEvaluationItemKeys.火災_避難_平面形状, SelfEvaluationItemKeys.火災_避難_耐火等級
                    Return WorkPageKeys.住戸_火災_平面形状
                Case SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, _
                     SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, _
                     SelfEvaluationItemKeys.火災_脱出_避難器具, _
                     SelfEvaluationItemKeys.火災_脱出_その他
                    Return WorkPageKeys.住戸_火災_脱出対策
                Case SelfEvaluationItemKeys.火災_耐火等級
                    Return WorkPageKeys.住戸_火災_耐火等級
                Case SelfEvaluationItemKeys.維持_専用配管
                    Return WorkPageKeys.住戸_維持管理
                Case CType(300, SelfEvaluationItemKeys) To CType(364, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_更新対策
                Case SelfEvaluationItemKeys.温熱_区分, SelfEvaluationItemKeys.温熱_等級, SelfEvaluationItemKeys.温熱_UA_選択, SelfEvaluationItemKeys.温熱_UA, SelfEvaluationItemKeys.温熱_ηA_選択, SelfEvaluationItemKeys.温熱_ηA
                    Return WorkPageKeys.住戸_温熱環境_断熱性能
                Case SelfEvaluationItemKeys.温熱_一次エネ_等級, SelfEvaluationItemKeys.温熱_一次エネ_消費量
                    Return WorkPageKeys.住戸_温熱環境_一次エネ
                Case CType(500, SelfEvaluationItemKeys) To CType(504, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_空気_ホルムアルデヒド
                Case CType(505, SelfEvaluationItemKeys) To CType(512, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_空気_換気
                Case CType(600, SelfEvaluationItemKeys) To CType(605, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_光視環境
                Case SelfEvaluationItemKeys.高齢者_専用
                    Return WorkPageKeys.住戸_高齢者_専用
                Case SelfEvaluationItemKeys.高齢者_共用
                    Return WorkPageKeys.住戸_高齢者_共用
                Case CType(900, SelfEvaluationItemKeys) To CType(966, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_防犯
                ' Two separate inclusive ranges share one worksheet here, e.g. 1002 and 1011 both
                ' map to 住戸_音_重量床, while 1004 falls outside both ranges.
                Case CType(1000, SelfEvaluationItemKeys) To CType(1003, SelfEvaluationItemKeys), _
                     CType(1010, SelfEvaluationItemKeys) To CType(1013, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_音_重量床
                Case CType(1020, SelfEvaluationItemKeys) To CType(1023, SelfEvaluationItemKeys), _
                     CType(1030, SelfEvaluationItemKeys) To CType(1033, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_音_軽量床
                Case SelfEvaluationItemKeys.音_透過損失等級_界壁
                    Return WorkPageKeys.住戸_音_界壁
                Case CType(1041, SelfEvaluationItemKeys) To CType(1044, SelfEvaluationItemKeys)
                    Return WorkPageKeys.住戸_音_外壁開口部
                Case SelfEvaluationItemKeys.長期_適否
                    Return WorkPageKeys.長期_構造躯体等劣化
            End Select


            ' Any key that no Case matches, including values between the listed ranges, ends here
            ' with WorkPageKeys.None.
            Return WorkPageKeys.None

        End Function


#Region "XML"


        ' ******************************************************************
        ''' <summary>
        ''' XMLノードから読み込みます
        ''' </summary>
        ''' <param name="parent">親XMLノード</param>
        ' ******************************************************************
        Public Overrides Sub LoadXml(ByVal parent As XmlElement)
            MyBase.LoadXml(parent)
            ' A missing or empty RoomKey attribute leaves the table without a room.
            Dim s As String = GetAttributeValue(parent, _roomKey, "")
            Dim n As Integer
            If s.Length > 0 Then
                ' CInt throws if the attribute is not numeric. A numeric key that is not among the
                ' document's rooms also leaves _room as Nothing.
                n = CInt(GetAttributeValue(parent, _roomKey, ""))
                If _ownerCollection.Document.DiagramRoot.Rooms.Contains(n) Then
                    _room = _ownerCollection.Document.DiagramRoot.Rooms(n)
                Else
                    _room = Nothing
                End If
            Else
                _room = Nothing
            End If

            Dim xd As XmlElement
            ' Without a Values element the dictionary stays as it was.
            xd = GetChildElement(parent, Document.XmlNodeName.Values)
            If xd IsNot Nothing Then
                Dim attr As XmlAttribute
                Dim key As Integer
                For Each attr In xd.Attributes
                    ' Strips the Value prefix by its length, so an attribute named Value905 gives
                    ' key 905; a name whose remainder is not numeric makes the conversion throw.
                    key = CType(attr.Name.Substring(_valueHeader.Length), Integer)
                    ' Add is used without clearing first, so loading a key that is already present
                    ' throws; LoadXml expects a freshly constructed table.
                    _dataDictionary.Add(CType(key, SelfEvaluationItemKeys), attr.Value)
                Next
            End If

        End Sub

        ' ******************************************************************
        ''' <summary>
        ''' XMLノードへ出力します
        ''' </summary>
        ''' <param name="parent">親XMLノード</param>
        ' ******************************************************************
        Public Overrides Sub AppendXml(ByVal parent As XmlElement)
            MyBase.AppendXml(parent)
            ' The room key and values are written only when a room is set. A table without a room
            ' saves only what the base class writes, so its values are not kept.
            If _room IsNot Nothing Then
                AppendAttribute(parent, _roomKey, _room.Key)
                Dim xe As XmlElement
                xe = AppendElement(parent, Document.XmlNodeName.Values)

                Dim p As KeyValuePair(Of SelfEvaluationItemKeys, String)
                For Each p In _dataDictionary
                    ' Each entry becomes one attribute named with the prefix plus the integer key,
                    ' the form LoadXml parses back.
                    AppendAttribute(xe, _valueHeader & CType(p.Key, Integer).ToString, p.Value)
                Next
            End If
        End Sub


#End Region

        ' ******************************************************************
        ''' <summary>
        ''' 値をセットします
        ''' </summary>
        ' ******************************************************************
        Public Sub SetValue(ByVal key As SelfEvaluationItemKeys, ByVal data As String)
            ' Inserts a new key or overwrites the existing value, so setting the same key twice
            ' keeps only the last string.
            If _dataDictionary.ContainsKey(key) Then
                _dataDictionary(key) = data
            Else
                _dataDictionary.Add(key, data)
            End If
        End Sub

        ' ******************************************************************
        ''' <summary>
        ''' 値を取得します
        ''' </summary>
        ''' <param name="key">キー</param>
        ''' <returns>値</returns>
        ' ******************************************************************
        Public Function GetValue(ByVal key As SelfEvaluationItemKeys) As String
            ' A missing key yields an empty string rather than Nothing, which the typed getters
            ' below then parse.
            Dim s As String = ""
            If _dataDictionary.ContainsKey(key) Then
                s = _dataDictionary(key)
            End If
            Return s
        End Function

        ' ******************************************************************
        ''' <summary>
        ''' 整数を取得します
        ''' </summary>
        ''' <param name="key">キー</param>
        ''' <returns>整数</returns>
        ' ******************************************************************
        Public Function GetIntValue(ByVal key As SelfEvaluationItemKeys) As Integer
            Dim result As Integer = 0
            ' A missing or non-numeric value gives 0, e.g. "12" gives 12 and "abc" gives 0.
            Integer.TryParse(GetValue(key), result)
            Return result
        End Function

        ' ******************************************************************
        ''' <summary>
        ''' ブール値を取得します
        ''' </summary>
        ''' <param name="key">キー</param>
        ''' <returns>ブール値</returns>
        ' ******************************************************************
        Public Function GetBoolValue(ByVal key As SelfEvaluationItemKeys) As Boolean
            Dim result As Boolean = False
            ' Only text that Boolean.TryParse accepts, such as "True" or "false", counts; "1", a
            ' missing value or other text gives False.
            Boolean.TryParse(GetValue(key), result)
            Return result
        End Function

    End Class

End Namespace
