Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Exterior-opening sound values. Each accessor forwards to the base store, and the enum type
    ''' keeps callers to this item's own keys.
    ''' </summary>
    Public Class DocumentUnitSoundOpening
        Inherits GroupDocumentBase

        ''' <summary>
        ''' The document goes to the base constructor first, so the base state exists before the
        ''' page key below is set.
        ''' </summary>
        Sub New(ByVal document As Document)
            MyBase.New(document)
            ' This ties the group to the exterior-opening sound page; the sibling groups differ
            ' only in this key and their enum type.
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_音_外壁開口部
        End Sub

        Public Function GetValue(ByVal key As DocumentUnitSoundOpeningKeys) As String
            Return BaseGetValue(key)
        End Function

        Public Function GetIntValue(ByVal key As DocumentUnitSoundOpeningKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        Public Function GetBoolValue(ByVal key As DocumentUnitSoundOpeningKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        ''' <summary>
        ''' The Boolean result and the text written to value both come unchanged from
        ''' BaseTryGetValue.
        ''' </summary>
        Public Function TryGetValue(ByVal key As DocumentUnitSoundOpeningKeys, ByRef value As String) As Boolean
            Return BaseTryGetValue(key, value)
        End Function

        Public Sub SetValue(ByVal key As DocumentUnitSoundOpeningKeys, ByVal value As String)
            BaseSetValue(key, value)
        End Sub

        ''' <summary>
        ''' Removal is delegated, so what happens for a key that was never set depends on
        ''' BaseRemoveValue.
        ''' </summary>
        Public Sub RemoveValue(ByVal key As DocumentUnitSoundOpeningKeys)
            BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
