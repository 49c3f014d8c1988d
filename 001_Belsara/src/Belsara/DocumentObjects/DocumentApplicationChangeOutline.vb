Option Explicit On 
Option Strict On

Imports Belsara.BaseCollections
Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Change-outline section of the application. Description entries are off, and every access
    ''' casts the key to Integer for the base store.
    ''' </summary>
    Public Class DocumentApplicationChangeOutline
        Inherits SimpleDocumentBase

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            ' Set after the base constructor has run, so this is the description setting in effect
            ' for the section once construction returns.
            UseDescription = False

            ' Ties the section to its own WorkPageKeys entry; each of the sibling section classes
            ' assigns a different one.
            DisplayItemKey = ZALLALOR.WorkPageKeys.申請書_変更概要
        End Sub
#End Region

#Region "文字列"
        ''' <summary>
        ''' Each accessor takes the section's own key enum, so callers cannot pass another section's
        ''' key, and hands its Integer value to the base store.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentApplicationChangeOutlineKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentApplicationChangeOutlineKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentApplicationChangeOutlineKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentApplicationChangeOutlineKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region
    End Class

End Namespace
