' Keeps a fixed history of five rater names, one per RaterHistoryKey slot from 履歴1 to 履歴5, with an
' empty string marking an unused slot. AddName fills slots in key order and then drops the oldest,
' while LoadXml and AppendXml round-trip the slots as Item elements with an integer Key and a
' Name.
#Region "Imports statements"

Imports System.Collections.Generic
Imports System.Xml

#End Region

Namespace Belsara.CommonDataObjects

  Public Class RaterNames
    Inherits SortedList(Of RaterHistoryKey, String)

#Region "Private Consts"

    Private Const BrankStr As String = ""
    Private Const ItemStr As String = "Item"
    Private Const KeyStr As String = "Key"
    Private Const NameStr As String = "Name"

#End Region

#Region "Constructor"

    ''' <summary>
    ''' All five slots exist from construction, so AddName's Item lookups and LoadXml's ContainsKey
    ''' test find these keys.
    ''' </summary>
    Public Sub New()
      Call MyBase.New()
      Me.Add(RaterHistoryKey.履歴1, BrankStr)
      Me.Add(RaterHistoryKey.履歴2, BrankStr)
      Me.Add(RaterHistoryKey.履歴3, BrankStr)
      Me.Add(RaterHistoryKey.履歴4, BrankStr)
      Me.Add(RaterHistoryKey.履歴5, BrankStr)
    End Sub

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Example: with A, B, C, D, E stored, adding F gives B, C, D, E, F, and adding C changes
    ''' nothing.
    ''' </summary>
    Public Sub AddName(ByVal inputName As String)
      If Me.ContainsValue(inputName) Then
        Exit Sub
      End If
      Dim Registered As Boolean = False
      ' Steps through the enum as integers, so the five keys must be consecutive values.
      For Key As RaterHistoryKey = RaterHistoryKey.履歴1 To RaterHistoryKey.履歴5
        If Me.Item(Key) = BrankStr Then
          Me.Item(Key) = inputName
          Registered = True
          Exit For
        End If
      Next
      If Not Registered Then
        ' All slots are full, so each name moves down one slot, 履歴1's name is discarded, and the
        ' new name goes into 履歴5.
        Me.Item(RaterHistoryKey.履歴1) = Me.Item(RaterHistoryKey.履歴2)
        Me.Item(RaterHistoryKey.履歴2) = Me.Item(RaterHistoryKey.履歴3)
        Me.Item(RaterHistoryKey.履歴3) = Me.Item(RaterHistoryKey.履歴4)
        Me.Item(RaterHistoryKey.履歴4) = Me.Item(RaterHistoryKey.履歴5)
        Me.Item(RaterHistoryKey.履歴5) = inputName
      End If
    End Sub

#End Region

#Region "Load/Save"

    Public Sub LoadXml(ByVal parent As XmlElement)
      For Each el As XmlElement In parent.ChildNodes
        If el.Name = ItemStr Then
          Dim key As Integer = Belsara.Utilitys.XmlTools.GetAttributeValueInteger(el, KeyStr)
          Dim Name As String = Belsara.Utilitys.XmlTools.GetAttributeValueString(el, NameStr)
          ' Keys outside the five slots are skipped, and slots absent from the XML keep their
          ' current names.
          If Me.ContainsKey(CType(key, RaterHistoryKey)) Then
            Me.Item(CType(key, RaterHistoryKey)) = Name
          End If
        End If
      Next
    End Sub

    Public Sub AppendXml(ByVal parent As XmlElement)
      Dim el As XmlElement
      ' SortedList enumerates in key order, so Items are written from 履歴1 to 履歴5.
      For Each kvPair As KeyValuePair(Of RaterHistoryKey, String) In Me
        el = Belsara.Utilitys.XmlTools.AppendElement(parent, ItemStr)
        Belsara.Utilitys.XmlTools.AppendAttribute(el, KeyStr, CType(kvPair.Key, Integer).ToString())
        Belsara.Utilitys.XmlTools.AppendAttribute(el, NameStr, kvPair.Value)
      Next
    End Sub

#End Region

  End Class

End Namespace
