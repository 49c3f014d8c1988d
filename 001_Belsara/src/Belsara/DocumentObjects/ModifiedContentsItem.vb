Imports Belsara.BaseCollections


Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' One modified-contents entry with a type, a date and text, stored as attributes of a Values
    ''' child element.
    ''' </summary>
    Public Class ModifiedContentsItem
        Inherits DocumentDataCountKeyObjectItemBase(Of ModifiedContentsItemCollection, ModifiedContentsItem)
#Region "変数"
        Private _type As ModifiedContentsItemTypeKeys
        Private _date As Date
        Private _content As String

#End Region
        ''' <summary>
        ''' The key is passed with the owning collection to the base class, and the fields stay at
        ''' their defaults (Type value 0, Date.MinValue, Content Nothing) until the properties are
        ''' set or LoadXml runs.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As ModifiedContentsItemCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub
#Region "プロパティ"
        Public Property Type As ModifiedContentsItemTypeKeys
            Get
                Return _type
            End Get
            Set(ByVal value As ModifiedContentsItemTypeKeys)
                _type = value
            End Set
        End Property
        Public Property DateProperty As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
            End Set
        End Property
        Public Property Content As String
            Get
                Return _content
            End Get
            Set(ByVal value As String)
                _content = value
            End Set
        End Property
        ''' <summary>
        ''' Returns _text, not Content.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _text
        End Function

#End Region
#Region "メソッド"
        ''' <summary>
        ''' Reads back what AppendXml writes: first the base part of the element, then Type, Date
        ''' and Content from the attributes of the Values child.
        ''' </summary>
        Public Overrides Sub LoadXml(ByVal parent As Xml.XmlElement)
            Dim values As Xml.XmlElement = parent
            ' Integer.TryParse writes 0 to num when the Type text is not a number, so unparsable
            ' input gives the enumeration value 0.
            Dim num As Integer = 0
            MyBase.LoadXml(parent)

            values = Utilitys.XmlTools.GetChildElement(parent, Document.XmlNodeName.Values)
            'Type
            Integer.TryParse(values.Attributes("Type").Value, num)
            ' The next line's Date.TryParse sets _date to Date.MinValue when the text does not
            ' parse, and it reads with the current culture.
            _type = CType(num, ModifiedContentsItemTypeKeys)
            'DateProperty
            Date.TryParse(values.Attributes("Date").Value, _date)
            'Content
            _content = Utilitys.XmlTools.GetAttributeValueString(values, "Content")

        End Sub
        Public Overrides Sub AppendXml(ByVal parent As Xml.XmlElement)
            MyBase.AppendXml(parent)

            ' Type is stored as its integer value and Date in the current culture's default
            ' format, so reading it back with LoadXml depends on the same culture; a Nothing
            ' Content is written as an empty string.
            Dim child As Xml.XmlElement = Utilitys.XmlTools.AppendElement(parent, Document.XmlNodeName.Values)
            'ModifiedContentsType
            Utilitys.XmlTools.AppendAttribute(child, "Type", CType(_type, Integer).ToString)
            'DateProperty
            Utilitys.XmlTools.AppendAttribute(child, "Date", _date.ToString)
            'Content
            Utilitys.XmlTools.AppendAttribute(child, "Content", If(_content, String.Empty))

        End Sub
#End Region

    End Class

End Namespace
