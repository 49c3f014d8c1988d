Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Thermal insulation values. Each accessor forwards to the base store, and the enum type keeps
    ''' callers to this item's own keys.
    ''' </summary>
    Public Class DocumentUnitThermalInsulation
        Inherits GroupDocumentBase

        ''' <summary>
        ''' The base constructor runs with the document before this group's page key is selected.
        ''' </summary>
        Sub New(ByVal document As Document)
            MyBase.New(document)
            ' This points the group at the insulation performance page in the unit's thermal
            ' environment section.
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_温熱環境_断熱性能
        End Sub

        Public Function GetValue(ByVal key As DocumentUnitThermalInsulationKeys) As String
            Return BaseGetValue(key)
        End Function

        Public Function GetIntValue(ByVal key As DocumentUnitThermalInsulationKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        ''' <summary>
        ''' How the stored text maps to True or False, including for an absent key, is decided by
        ''' BaseGetBoolValue.
        ''' </summary>
        Public Function GetBoolValue(ByVal key As DocumentUnitThermalInsulationKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        ''' <summary>
        ''' This returns whatever BaseTryGetValue returns, and value holds what that call wrote, so
        ''' callers should test the result before using value.
        ''' </summary>
        Public Function TryGetValue(ByVal key As DocumentUnitThermalInsulationKeys, ByRef value As String) As Boolean
            Return BaseTryGetValue(key, value)
        End Function

        Public Sub SetValue(ByVal key As DocumentUnitThermalInsulationKeys, ByVal value As String)
            BaseSetValue(key, value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentUnitThermalInsulationKeys)
            BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
