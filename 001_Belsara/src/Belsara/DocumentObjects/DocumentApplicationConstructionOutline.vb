Option Explicit On 
Option Strict On

Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Construction-outline section of the application. Description entries are off, and every
    ''' access casts the key to Integer for the base store.
    ''' </summary>
    Public Class DocumentApplicationConstructionOutline
        Inherits SimpleDocumentBase

#Region "初期化"
        Public Sub New(ByVal document As Document)
            ' MyBase.New must be the first statement of the constructor, so the document is passed
            ' to the base before the section settings below are applied.
            MyBase.New(document)

            UseDescription = False

            DisplayItemKey = ZALLALOR.WorkPageKeys.申請書_申請する工事の概要
        End Sub
#End Region

#Region "文字列"
        Public Function GetValue(ByVal key As DocumentApplicationConstructionOutlineKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        ''' <summary>
        ''' How the stored value becomes an Integer, and what an unset key yields, is decided by
        ''' BaseGetIntValue alone.
        ''' </summary>
        Public Function GetIntValue(ByVal key As DocumentApplicationConstructionOutlineKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentApplicationConstructionOutlineKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        ''' <summary>
        ''' Only a String setter is offered, so integer and flag values are written as text and read
        ''' back through GetIntValue or GetBoolValue.
        ''' </summary>
        Public Sub SetValue(ByVal key As DocumentApplicationConstructionOutlineKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region
    End Class

End Namespace
