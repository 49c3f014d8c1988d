' Represents a keyed item in an OpeningCollection that holds a spec symbol, a number and a width
' and height kept inside a SizeD. LoadXml and AppendXml call the base class first and then read or
' write these values as attributes of the child element named by Document.XmlNodeName.Values, so
' the two methods must keep the same attribute names.
Imports System.Globalization
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects


    Public Class Opening
        Inherits DocumentDataCountKeyObjectItemBase(Of OpeningCollection, Opening)

        Sub New(ByVal ownerCollection As OpeningCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
            ' Height and Width read and write through _size, so it has to be created here before
            ' either property is used.
            _size = New SizeD
        End Sub

        Private _specSymbol As String = ""
        Public Property SpecSymbol() As String
            Get
                Return _specSymbol
            End Get
            Set(ByVal value As String)
                _specSymbol = value
            End Set
        End Property

        Private _size As SizeD = Nothing
        Public ReadOnly Property Size() As SizeD
            Get
                Return _size
            End Get
        End Property

        Private _number As Integer = 0
        Public Property Number() As Integer
            Get
                Return _number
            End Get
            Set(ByVal value As Integer)
                _number = value
            End Set
        End Property

        Public Property Height() As Decimal
            Get
                Return _size.Height
            End Get
            Set(ByVal value As Decimal)
                _size.Height = value
            End Set
        End Property

        Public Property Width() As Decimal
            Get
                Return _size.Width
            End Get
            Set(ByVal value As Decimal)
                _size.Width = value
            End Set
        End Property

        ''' <summary>
        ''' An opening displays as its spec symbol, which is an empty string until one is set or
        ''' loaded.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _specSymbol
        End Function

        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)

            Dim el As System.Xml.XmlElement = XmlTools.GetChildElement(parent, Document.XmlNodeName.Values)

            ' If the SpecSymbol attribute, or any other attribute read below, is missing,
            ' Attributes returns Nothing and reading Value throws.
            _specSymbol = el.Attributes("SpecSymbol").Value
            ' When the text is not an integer, TryParse leaves _number at 0.
            Integer.TryParse(el.Attributes("Number").Value, _number)
            ' Width is passed ByRef, so the property setter receives the parse result, which is 0
            ' on failure. For example, "1,5" fails the invariant Float parse, and under a
            ' comma-decimal current culture the fallback then stores 1.5.
            If Not Decimal.TryParse(el.Attributes("Width").Value, NumberStyles.Float, CultureInfo.InvariantCulture, Width) Then
                Decimal.TryParse(el.Attributes("Width").Value, NumberStyles.Number, CultureInfo.CurrentCulture, Width)
            End If
            If Not Decimal.TryParse(el.Attributes("Height").Value, NumberStyles.Float, CultureInfo.InvariantCulture, Height) Then
                Decimal.TryParse(el.Attributes("Height").Value, NumberStyles.Number, CultureInfo.CurrentCulture, Height)
            End If

        End Sub

        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)

            Dim el As System.Xml.XmlElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Values)

            XmlTools.AppendAttribute(el, "SpecSymbol", _specSymbol)
            ' Width and Height are written with the invariant culture; loading also accepts values
            ' written earlier with the current culture.
            XmlTools.AppendAttribute(el, "Number", _number.ToString)
            XmlTools.AppendAttribute(el, "Width", Width.ToString(CultureInfo.InvariantCulture))
            XmlTools.AppendAttribute(el, "Height", Height.ToString(CultureInfo.InvariantCulture))

        End Sub

    End Class
End Namespace
