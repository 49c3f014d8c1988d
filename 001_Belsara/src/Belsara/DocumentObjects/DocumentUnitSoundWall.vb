Namespace Belsara.DocumentObjects
    ''' <summary>
    ''' Party-wall sound values. Each accessor forwards to the base store, and the enum type keeps
    ''' callers to this item's own keys.
    ''' </summary>
    Public Class DocumentUnitSoundWall
        Inherits GroupDocumentBase

        ''' <summary>
        ''' The base constructor must run with the document before DisplayItemKey is assigned, since
        ''' that member is not declared in this class.
        ''' </summary>
        Sub New(ByVal document As Document)
            MyBase.New(document)
            ' This is the party-wall sound page key, the one value besides the enum that sets this
            ' class apart from the other unit groups.
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_音_界壁
        End Sub

        Public Function GetValue(ByVal key As DocumentUnitSoundWallKeys) As String
            Return BaseGetValue(key)
        End Function

        ''' <summary>
        ''' Parsing the stored text into an Integer, and the result for a missing or bad entry, are
        ''' decided by BaseGetIntValue alone.
        ''' </summary>
        Public Function GetIntValue(ByVal key As DocumentUnitSoundWallKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        Public Function GetBoolValue(ByVal key As DocumentUnitSoundWallKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        Public Function TryGetValue(ByVal key As DocumentUnitSoundWallKeys, ByRef value As String) As Boolean
            Return BaseTryGetValue(key, value)
        End Function

        ''' <summary>
        ''' The value is passed on as given, with no trimming or checking here.
        ''' </summary>
        Public Sub SetValue(ByVal key As DocumentUnitSoundWallKeys, ByVal value As String)
            BaseSetValue(key, value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentUnitSoundWallKeys)
            BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
