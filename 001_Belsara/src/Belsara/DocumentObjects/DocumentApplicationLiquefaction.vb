Option Explicit On 
Option Strict On

Imports ZALLALOR
Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Ground liquefaction information request section. Description entries are off, and keys are
    ''' stored by their Integer value.
    ''' </summary>
    Public Class DocumentApplicationLiquefaction
        Inherits SimpleDocumentBase

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            ' With UseDescription False this section, like both outline sections, keeps no
            ' description entries.
            UseDescription = False

            DisplayItemKey = ZALLALOR.WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書
        End Sub
#End Region

#Region "文字列"
        ''' <summary>
        ''' A key maps to the slot numbered by its enum value, so renumbering members of
        ''' DocumentApplicationLiquefactionKeys changes which slot each key reads and writes.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentApplicationLiquefactionKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentApplicationLiquefactionKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        ''' <summary>
        ''' Interpreting the stored value as a Boolean is left entirely to BaseGetBoolValue; this
        ''' method adds no default or check.
        ''' </summary>
        Public Function GetBoolValue(ByVal key As DocumentApplicationLiquefactionKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentApplicationLiquefactionKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region
    End Class

End Namespace
