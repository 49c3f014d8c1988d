' Holds applicant records and moves each one to and from XML attributes. ApplicantCollection is
' the count-keyed container and exposes a per-type record limit, while each Applicant wraps one
' ApplicantStruct. LoadXml and AppendXml both run the base class step first and then read or write
' a fixed list of attributes on the same element. Because of this, the attribute names in the two
' methods must stay identical for a saved record to load back.
Option Explicit On

Imports System.Xml
Imports Belsara.Utilitys
Imports Belsara.BaseCollections

Namespace Belsara.CommonDataObjects
    Public Class ApplicantCollection
        Inherits DataCountKeyCollectionBase(Of ApplicantCollection, Applicant)

        Private Const _maxRecordOfType As Integer = 20


        ''' <summary>
        ''' Returns the constant 20 for callers to compare against.
        ''' </summary>
        Public ReadOnly Property MaxRecordOfType() As Integer
            Get
                Return _maxRecordOfType
            End Get
        End Property


#Region "Constructor"

        ''' <summary>
        ''' The document argument is ignored; only the base constructor runs.
        ''' </summary>
        Public Sub New(ByVal document As CommonData)
            MyBase.New()
        End Sub

#End Region

    End Class

    Public Class Applicant
        Inherits DataCountKeyObjectItemBase(Of ApplicantCollection, Applicant)

        ''' <summary>
        ''' Holds the whole applicant record. LoadXml overwrites its fields one by one, while the
        ''' property below replaces it as a unit.
        ''' </summary>
        Private _applicantData As ApplicantStruct

        Public Property ApplicantData() As ApplicantStruct
            Get
                Return _applicantData
            End Get
            Set(ByVal Value As ApplicantStruct)
                _applicantData = Value
            End Set
        End Property

        ''' <summary>
        ''' Passes the owner collection and key through to the base item unchanged.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As ApplicantCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

        ''' <summary>
        ''' Reads the base attributes first, then fills each field from the attribute that AppendXml
        ''' writes for it. For example, the value saved as "pref" is read back into 都道府県.
        ''' </summary>
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)
            _applicantData.会社名カナ = XmlTools.GetAttributeValueString(parent, "campanyKana")
            _applicantData.会社名 = XmlTools.GetAttributeValueString(parent, "campany")
            _applicantData.氏名カナ = XmlTools.GetAttributeValueString(parent, "nameKana")
            _applicantData.氏名 = XmlTools.GetAttributeValueString(parent, "name")
            _applicantData.郵便番号 = XmlTools.GetAttributeValueString(parent, "postal")
            _applicantData.都道府県 = XmlTools.GetAttributeValueString(parent, "pref")
            _applicantData.市区郡 = XmlTools.GetAttributeValueString(parent, "city")
            _applicantData.区町村 = XmlTools.GetAttributeValueString(parent, "town")
            _applicantData.番地 = XmlTools.GetAttributeValueString(parent, "number")
            _applicantData.電話番号 = XmlTools.GetAttributeValueString(parent, "telephone")
            _applicantData.資格 = XmlTools.GetAttributeValueString(parent, "license")
            _applicantData.資格入力 = XmlTools.GetAttributeValueString(parent, "licenseInput")
            _applicantData.登録 = XmlTools.GetAttributeValueString(parent, "regist")
            _applicantData.事務所資格 = XmlTools.GetAttributeValueString(parent, "officeLicense")
            _applicantData.事務所入力 = XmlTools.GetAttributeValueString(parent, "officeInput")
            _applicantData.知事登録 = XmlTools.GetAttributeValueString(parent, "governor")
            ' DataType and IndexKey are read as integers, matching the numbers AppendXml writes;
            ' every other field is read as text.
            _applicantData.DataType = XmlTools.GetAttributeValueInteger(parent, "DataType")
            _applicantData.IndexKey = XmlTools.GetAttributeValueInteger(parent, "IndexKey")
        End Sub

        ''' <summary>
        ''' Writes the base attributes, then one attribute per field in the same order LoadXml reads
        ''' them. Any new field must be added to both methods under the same attribute name.
        ''' </summary>
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)
            XmlTools.AppendAttribute(parent, "campanyKana", _applicantData.会社名カナ)
            XmlTools.AppendAttribute(parent, "campany", _applicantData.会社名)
            XmlTools.AppendAttribute(parent, "nameKana", _applicantData.氏名カナ)
            XmlTools.AppendAttribute(parent, "name", _applicantData.氏名)
            XmlTools.AppendAttribute(parent, "postal", _applicantData.郵便番号)
            XmlTools.AppendAttribute(parent, "pref", _applicantData.都道府県)
            XmlTools.AppendAttribute(parent, "city", _applicantData.市区郡)
            XmlTools.AppendAttribute(parent, "town", _applicantData.区町村)
            XmlTools.AppendAttribute(parent, "number", _applicantData.番地)
            XmlTools.AppendAttribute(parent, "telephone", _applicantData.電話番号)
            XmlTools.AppendAttribute(parent, "license", _applicantData.資格)
            XmlTools.AppendAttribute(parent, "licenseInput", _applicantData.資格入力)
            XmlTools.AppendAttribute(parent, "regist", _applicantData.登録)
            XmlTools.AppendAttribute(parent, "officeLicense", _applicantData.事務所資格)
            XmlTools.AppendAttribute(parent, "officeInput", _applicantData.事務所入力)
            XmlTools.AppendAttribute(parent, "governor", _applicantData.知事登録)
            XmlTools.AppendAttribute(parent, "DataType", _applicantData.DataType)
            XmlTools.AppendAttribute(parent, "IndexKey", _applicantData.IndexKey)
        End Sub

    End Class

End Namespace
