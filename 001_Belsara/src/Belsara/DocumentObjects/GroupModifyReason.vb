' GroupModifyReason is one modification reason attached to a group. It holds a reason kind, free
' text for the "other" case, and the key of the revision history entry it belongs to.
' UndefinedRevisionHistoryKey (-1) marks a reason not yet tied to a revision.
' GroupModifyReasonCollection.RefreshUndefinedReasons later fills in the latest revision key for
' such reasons.
Imports System.ComponentModel
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
    Public Class GroupModifyReason
        Inherits DocumentDataCountKeyObjectItemBase(Of GroupModifyReasonCollection, GroupModifyReason)
#Region "定数"
        ''' <summary>
        ''' Marker for a reason with no revision assigned yet. RefreshUndefinedReasons replaces it
        ''' with the last revision's key.
        ''' </summary>
        Public Shared ReadOnly UndefinedRevisionHistoryKey As Integer = -1
#End Region
#Region "変数"
        Protected _modifyReason As GroupModifyReasonKeys = GroupModifyReasonKeys.None
        Protected _otherText As String = ""
        Private _RevisionHistoryKey As Integer
#End Region

#Region "プロパティ"
        ''' <summary>対応する改訂履歴のキー</summary>
        Public Property RevisionHistoryKey As Integer
            Get
                Return _RevisionHistoryKey
            End Get
            Set(ByVal value As Integer)
                _RevisionHistoryKey = value
            End Set
        End Property
        ''' <summary>修正事項</summary>
        Public Property ModifyReason As GroupModifyReasonKeys
            Get
                Return _modifyReason
            End Get
            Set(ByVal value As GroupModifyReasonKeys)
                _modifyReason = value
            End Set
        End Property
        ''' <summary>修正事項(その他)の具体的内容</summary>
        Public Property OtherText As String
            Get
                Return _otherText
            End Get
            Set(ByVal value As String)
                _otherText = value
            End Set
        End Property
#End Region
#Region "コンストラクタ"
        Public Sub New(ByVal ownerCollection As GroupModifyReasonCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub
#End Region
#Region "メソッド"
        ''' <summary>
        ''' Copies the reason kind and text from the source. RevisionHistoryKey keeps its current
        ''' value.
        ''' </summary>
        Public Overrides Sub Import(ByVal source As GroupModifyReason)
            ModifyReason = source.ModifyReason
            OtherText = source.OtherText
        End Sub

        ''' <summary>
        ''' Each property becomes an attribute on the element the base class writes to. The enum is
        ''' stored as its integer value.
        ''' </summary>
        Public Overrides Sub AppendXml(ByVal parent As Xml.XmlElement)
            MyBase.AppendXml(parent)

            'RevisionHistoryKey
            XmlTools.AppendAttribute(parent, "RevisionHistoryKey", RevisionHistoryKey.ToString)
            'ModifyReason
            XmlTools.AppendAttribute(parent, "ModifyReason", CType(ModifyReason, Integer).ToString)
            'OtherText
            XmlTools.AppendAttribute(parent, "OtherText", OtherText)
        End Sub
        Public Overrides Sub LoadXml(ByVal parent As Xml.XmlElement)
            Dim key As Integer
            MyBase.LoadXml(parent)
            'RevisionHistoryKey
            RevisionHistoryKey = XmlTools.GetAttributeValueInteger(parent, "RevisionHistoryKey")
            'ModifyReason
            key = XmlTools.GetAttributeValueInteger(parent, "ModifyReason")
            ' The integer is cast without a range check, so a number outside GroupModifyReasonKeys
            ' is kept as it is.
            ModifyReason = CType(key, GroupModifyReasonKeys)
            'OtherText
            OtherText = XmlTools.GetAttributeValue(parent, "OtherText", "")
        End Sub

#End Region
    End Class
End Namespace
