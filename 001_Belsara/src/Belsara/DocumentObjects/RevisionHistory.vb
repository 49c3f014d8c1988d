' Models one revision history entry of a document, and the collection that owns such entries. Each
' entry holds a type, a date, a print-comparison ID, a decided flag and a list of modified item
' strings. LoadXml reads an entry from the Values and ModifiedItems child elements under the
' parent, and AppendXml writes it back the same way. Every entry loaded from XML is marked
' decided, while AppendXml writes nothing for an undecided entry, so only decided entries survive
' a save. RemoveUndecidedItems on the collection drops the undecided ones from memory.
Imports System.Xml
Imports Belsara.Utilitys.XmlTools
Imports ZALLALOR

Namespace Belsara.DocumentObjects

    ''' <summary> リビジョン履歴クラス </summary>
    Partial Public Class RevisionHistory
        Inherits DocumentDataCountKeyObjectItemBase(Of RevisionHistoryCollection, RevisionHistory)

        Private _type As RevisionHistoryTypeKeys
        Private _date As Date
        Private _decided As Boolean
        Private _printCompareID As String
        ''' <summary>
        ''' Starts empty and is handed out by reference through ModifiedItems, so callers add to it
        ''' directly; LoadXml appends to it without clearing it first.
        ''' </summary>
        Private _modifiedItems As New List(Of String)

        Public Sub New(ByVal ownerCollection As RevisionHistoryCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

        ''' <summary> 履歴の種類を取得または設定します </summary>
        Public Property Type() As RevisionHistoryTypeKeys
            Get
                Return _type
            End Get
            Set(ByVal value As RevisionHistoryTypeKeys)
                _type = value
            End Set
        End Property

        ''' <summary> 日付を取得または設定します </summary>
        Public Property DateProperty() As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
            End Set
        End Property

        ''' <summary> 比較印刷用のIDを取得または設定します </summary>
        Public Property PrintCompareID() As String
            Get
                Return _printCompareID
            End Get
            Set(ByVal value As String)
                _printCompareID = value
            End Set
        End Property

        ''' <summary> 比較印刷時の判定を取得または設定します </summary>
        Public Property Decided() As Boolean
            Get
                Return _decided
            End Get
            Set(ByVal value As Boolean)
                _decided = value
            End Set
        End Property

        ''' <summary> 差のあった項目リストを取得します </summary>
        Public ReadOnly Property ModifiedItems() As List(Of String)
            Get
                Return _modifiedItems
            End Get
        End Property

        ''' <summary> 文字列表現を返します </summary>
        Public Overrides Function ToString() As String
            Return _text
        End Function

        ''' <summary> XMLノードから読み込みます </summary>
        ''' <param name="parent">親XMLノード</param>
        Public Overrides Sub LoadXml(ByVal parent As XmlElement)
            MyBase.LoadXml(parent)
            Dim xd As XmlElement
            xd = GetChildElement(parent, Document.XmlNodeName.Values)
            Dim t As Integer = 0
            ' A Type attribute that does not parse as an integer leaves t at 0, so the entry gets
            ' the enum member whose underlying value is 0.
            Integer.TryParse(xd.Attributes("Type").Value, t)
            _type = CType(t, RevisionHistoryTypeKeys)
            ' When the Date attribute cannot be parsed, TryParse sets _date to Date.MinValue.
            Date.TryParse(xd.Attributes("Date").Value, _date)
            ' Anything read back from XML counts as decided, so AppendXml writes it again on the
            ' next save.
            _decided = True
            _printCompareID = GetAttributeValue(xd, "PrintCompareID", "")

            ' ModifiedItems is optional on load; every attribute it has is taken in document
            ' order, whatever its name.
            xd = GetChildElement(parent, Document.XmlNodeName.ModifiedItems)
            If xd IsNot Nothing Then
                Dim attr As XmlAttribute
                For Each attr In xd.Attributes
                    _modifiedItems.Add(attr.Value)
                Next
            End If

        End Sub

        ''' <summary> XMLノードへ出力します </summary>
        ''' <param name="parent">親XMLノード</param>
        Public Overrides Sub AppendXml(ByVal parent As XmlElement)
            ' Undecided entries are skipped entirely, including the base class output, so they
            ' vanish from the saved XML.
            If _decided Then
                MyBase.AppendXml(parent)
                Dim xd As XmlElement
                xd = AppendElement(parent, Document.XmlNodeName.Values)
                AppendAttribute(xd, "Type", CInt(_type).ToString)
                AppendAttribute(xd, "Date", _date.ToString)
                AppendAttribute(xd, "PrintCompareID", _printCompareID)

                Dim xe As XmlElement
                xe = AppendElement(parent, Document.XmlNodeName.ModifiedItems)
                ' Attribute names are numbered from 1, e.g. a list of three strings is written as
                ' Item1, Item2 and Item3.
                Dim no As Integer = 0
                Dim s As String
                For Each s In _modifiedItems
                    no += 1
                    AppendAttribute(xe, "Item" & no.ToString, s)
                Next s
            End If
        End Sub

    End Class

    ''' <summary> リビジョン履歴データコレクション </summary>
    Public Class RevisionHistoryCollection
        Inherits DocumentDataCountKeyCollectionBase(Of RevisionHistoryCollection, RevisionHistory)

        ''' <summary> コンストラクタコレクション </summary>
        ''' <param name="document">所属文書</param>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        ''' <summary> 未決定の項目を削除します </summary>
        Public Sub RemoveUndecidedItems()
            Dim removed As Boolean
            ' After each removal the For Each is left and restarted from the first item, so
            ' enumeration never continues over a collection it has just changed; the loop ends
            ' after a full pass that removes nothing.
            Do
                removed = False
                For Each item As RevisionHistory In Me
                    If Not item.Decided Then
                        Me.Remove(item)
                        removed = True
                        Exit For
                    End If
                Next
            Loop While removed
        End Sub

    End Class


End Namespace
