' Holds unit security values as a thin typed wrapper that forwards each read, write and removal to
' the base class's generic value methods. It uses keys built by GetDataKey.
Namespace Belsara.DocumentObjects
    Public Class DocumentUnitSecurity
        Inherits GroupDocumentBase

        Sub New(ByVal document As Document)
            MyBase.New(document)
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_防犯
        End Sub

        Public Function GetDataKey(ByVal floor As Integer, ByVal division As Integer, ByVal index As Integer) As DocumentUnitSecurityKeys
            ' Floor fills the hundreds, division the tens and index the ones: floor 3, division 2,
            ' index 4 give 324. Keys stay distinct only while division and index each lie between
            ' 0 and 9.
            Return CType(floor * 100 + division * 10 + index, DocumentUnitSecurityKeys)
        End Function

        Public Function GetValue(ByVal key As DocumentUnitSecurityKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function

        Public Function GetIntValue(ByVal key As DocumentUnitSecurityKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        Public Function GetBoolValue(ByVal key As DocumentUnitSecurityKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        Public Sub SetValue(ByVal key As DocumentUnitSecurityKeys, ByVal value As String)
            MyBase.BaseSetValue(key, value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentUnitSecurityKeys)
            MyBase.BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
