' Generic base types for lists of keyed items and for items that hold a key and optionally a text
' value. The collection is a plain List that finds items by scanning for an equal key. It can
' build new items by reflection from an ObjectCreateItemArgs, and a custom args object replaces
' the default one when set. The item classes expose LoadXml and WriteXml hooks; the base versions
' do nothing, and the text item reads and writes a "Text" attribute through XmlTools.
Option Strict On
Option Explicit On 
Imports System.Xml
Imports System.Reflection
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

#Region " KeyedCollectionBase "

''' <summary>
''' キーを持つアイテムのコレクション基本クラス
''' </summary>
''' <typeparam name="TKey">キーのデータ型</typeparam>
''' <typeparam name="TItem">このコレクションに格納するデータ型</typeparam>
''' <remarks></remarks>
<Serializable()> _
Public Class KeyedCollectionBase(Of TKey, TItem As KeyedItemBase(Of TKey))
    Inherits Generic.List(Of TItem)

#Region " Property : Fields "
    ''' <summary>
    ''' Default creation args, filled by CreateObjects from the constructor and used whenever no
    ''' custom args are set.
    ''' </summary>
    Protected _objectCreateItemArgs As ObjectCreateItemArgs = Nothing
    ''' <summary>
    ''' 独自のObjectCreateItemArgs。規定量の場合はNothing。
    ''' </summary>
    ''' <remarks></remarks>
    Protected _custamObjectCreateItemArgs As ObjectCreateItemArgs = Nothing

#End Region

#Region " Constructor : Initialize オブジェクト作成時 "
    ''' <summary>
    ''' CreateObjects is overridable and runs inside the base constructor, so an override in a
    ''' subclass runs before that subclass's own field initializers and constructor body.
    ''' </summary>
    Public Sub New()
        '★ 初期起動時
        CreateObjects()
    End Sub
#End Region

#Region " Initialize : CreateObjects データの初期化 "
    ''' <summary>
    ''' Ties the default creation args to TItem, so by default CreateItem builds instances of the
    ''' stored item type.
    ''' </summary>
    Protected Overridable Sub CreateObjects()
        Me._objectCreateItemArgs = New ObjectCreateItemArgs(GetType(TItem))
    End Sub
#End Region

#Region " Property : キーをキーとする TItemプロパティ "
    ''' <summary>
    ''' キーをキーとする TItemプロパティ
    ''' </summary>
    ''' <param name="key"></param>
    ''' <value>TItemオブジェクト</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property ItemOfKey(ByVal key As TKey) As TItem
        Get
            ' Lookup is a linear scan costing O(n) per call; nothing stops duplicate keys, and the
            ' first match in list order wins.
            Dim item As KeyedItemBase(Of TKey) = Nothing
            Dim result As TItem = Nothing

            ' Every stored item must have a non-Nothing Key, because Equals is called on the
            ' item's key, not on the argument.
            For Each item In Me
                If item.Key.Equals(key) Then
                    ' Elements are TItem already, so this cast succeeds for any match; when no key
                    ' matches, result stays Nothing and is returned.
                    result = TryCast(item, TItem)
                    Exit For
                End If
            Next

            ' Nothing here means "not found"; with value-type items this can't happen, since TItem
            ' must derive from KeyedItemBase, a class.
            Return result
        End Get
    End Property
    ''' <summary>
    ''' コレクション内の指定されたキーの有無を返します。
    ''' </summary>
    ''' <param name="key"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ContainsKey(ByVal key As TKey) As Boolean
        Get
            ' Same scan as ItemOfKey, stopping at the first equal key; an empty list returns
            ' False.
            Dim item As KeyedItemBase(Of TKey) = Nothing
            Dim result As Boolean = False

            ' Uses item.Key.Equals(key), so the same rule holds: stored keys must not be Nothing.
            For Each item In Me
                If item.Key.Equals(key) Then
                    result = True
                    Exit For
                End If
            Next

            Return result
        End Get
    End Property
#End Region

#Region " Property : SortedCollection操作用 "

    ''' <summary>
    ''' key指定でCreateItem
    ''' </summary>
    ''' <param name="key"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function CreateItem(ByVal key As TKey) As Object
        ' Goes through GetObjectCreateItemArgs, so custom args, when set, decide the created type.
        Return CreateItem(key, Me.GetObjectCreateItemArgs())
    End Function
    ''' <summary>
    ''' key指定、objCreateItemParams指定でCreateItem
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="args"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function CreateItem(ByVal key As TKey, ByVal args As ObjectCreateItemArgs) As Object
        ' Calls, via reflection, the public constructor of args.ItemType that takes a single
        ' argument, passing the key; that type must have such a constructor (as KeyedItemBase(key)
        ' does), or the call throws. The result is Object, so callers must cast it.
        Return args.ItemType.InvokeMember(Nothing, BindingFlags.CreateInstance, Nothing, Nothing, _
                New Object() {key})
    End Function

    ''' <summary>
    ''' Setting this to Nothing makes creation fall back to the default args built from TItem.
    ''' </summary>
    Public Overridable Property CustamObjectCreateItemArgs() As ObjectCreateItemArgs
        Get
            Return Me._custamObjectCreateItemArgs
        End Get
        Set(ByVal value As ObjectCreateItemArgs)
            Me._custamObjectCreateItemArgs = value
        End Set
    End Property

    ''' <summary>
    ''' <see cref="ObjectCreateItemArgs"/>を返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>nothingを返さないので注意事項</remarks>
    Public Overridable Function GetObjectCreateItemArgs() As ObjectCreateItemArgs
        ' Custom args win when set; otherwise the default from CreateObjects is returned, which is
        ' non-Nothing only if CreateObjects has run its base assignment.
        If Me._custamObjectCreateItemArgs Is Nothing Then
            Return Me._objectCreateItemArgs
        Else
            Return Me._custamObjectCreateItemArgs
        End If
    End Function

#End Region

End Class
#End Region

#Region " KeyedItemBase "

''' <summary>
''' キーを持つアイテム基本クラス
''' </summary>
''' <typeparam name="TKey">キーに指定する型</typeparam>
''' <remarks></remarks>
<Serializable()> _
Public Class KeyedItemBase(Of TKey)

#Region " Property : Fields "
    '★ プロパティパラメータ
    ''' <summary>
    ''' キー
    ''' </summary>
    ''' <remarks></remarks>
    Private _Key As TKey
#End Region

#Region " Constructor : Initialize オブジェクト作成時 "

    ''' <summary>
    ''' キーを指定して初期化する
    ''' </summary>
    ''' <param name="key"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal key As TKey)
        '★ 初期起動時
        Me.Key = key
    End Sub
    ''' <summary>
    ''' Leaves Key at the default of TKey (Nothing for reference types, 0 for numbers) until it is
    ''' set.
    ''' </summary>
    Public Sub New()
        '★ 初期起動時
    End Sub
#End Region

#Region " Property : Key キー "
    ''' <summary>
    ''' キー
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Key() As TKey
        Get
            Return _Key
        End Get
        Set(ByVal Value As TKey)
            _Key = Value
        End Set
    End Property
#End Region

#Region " Function : ToString "
    ''' <summary>
    ''' Keyの値の出力
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Function ToString() As String
        ' Needs a non-Nothing Key for reference-type keys, since ToString is called on it
        ' directly.
        Return Key.ToString()
    End Function
#End Region

#Region " Function : XML保存処理 "

    ''' <summary>
    ''' XML要素から全プロパティを読み込む
    ''' </summary>
    ''' <param name="parent">XML要素</param>
    ''' <param name="args">XMLI/Oオブジェクト</param>
    ''' <remarks></remarks>
    Public Overridable Sub LoadXml(ByVal parent As XmlElement, ByVal args As XmlIOArgs)
        ' Nothing
    End Sub

    ''' <summary>
    ''' このオブジェクトインスタンスの全プロパティをXMLに出力する
    ''' </summary>
    ''' <param name="writer">XmlWriter</param>
    ''' <param name="args">XMLI/Oオブジェクト</param>
    ''' <remarks></remarks>
    Public Overridable Sub WriteXml(ByVal writer As XmlWriter, ByVal args As XmlIOArgs)
        ' Nothing
    End Sub

#End Region

End Class
#End Region

#Region " KeyedTextItemBase "

''' <summary>
''' XML保存用アイテム基底クラス（テキスト値を持つアイテム）
''' </summary>
''' <typeparam name="TKey"></typeparam>
''' <remarks></remarks>
<Serializable()> _
Public Class KeyedTextItemBase(Of TKey)
    Inherits KeyedItemBase(Of TKey)

#Region " Property : Fields "
    '★ プロパティパラメータ
    Private _text As String = ""                            ' テキスト値
#End Region

#Region " Constructor : Initialize オブジェクト作成時 "
    ''' <summary>
    ''' Text keeps its initial "" when only a key is given.
    ''' </summary>
    Public Sub New(ByVal key As TKey)
        '★ 初期起動時
        MyBase.New(key)
    End Sub
    ''' <summary>
    ''' Sets the key first through the base constructor, then the text value.
    ''' </summary>
    Public Sub New(ByVal key As TKey, ByVal text As String)
        MyBase.New(key)
        Me.Text = text
    End Sub
#End Region

#Region " Property : Text テキスト値 "
    ''' <summary>
    ''' テキスト値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal Value As String)
            _text = Value
        End Set
    End Property

#End Region

#Region " Function : ToString "

    ''' <summary>
    ''' Textの値の出力
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Function ToString() As String
        ' Shows the text value, not the key, so lists bound to these items display Text.
        Return Text
    End Function

#End Region

#Region " Function : XML保存処理 "

    ''' <summary>
    ''' XML要素から全プロパティを読み込む
    ''' </summary>
    ''' <param name="parent">XML要素</param>
    ''' <param name="args">XMLI/Oオブジェクト</param>
    ''' <remarks></remarks>
    Overrides Sub LoadXml(ByVal parent As XmlElement, ByVal args As XmlIOArgs)

        ' テキスト値
        Me.Text = XmlTools.GetAttributeValueString(parent, "Text")

    End Sub

    ''' <summary>
    ''' このオブジェクトインスタンスの全プロパティをXMLに出力する
    ''' </summary>
    ''' <param name="writer">XmlWriter</param>
    ''' <param name="args">XMLI/Oオブジェクト</param>
    ''' <remarks></remarks>
    Overrides Sub WriteXml(ByVal writer As XmlWriter, ByVal args As XmlIOArgs)

        ' テキスト値
        XmlTools.WriteAttribute(writer, "Text", Me.Text)

    End Sub

#End Region

End Class
#End Region
