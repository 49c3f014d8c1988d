Namespace Belsara.DocumentObjects

    ''' <summary>長期・高齢者等</summary>
    Public Class DocumentLongTermOldPerson
        Inherits SimpleDocumentBase

#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            ' Hands the owning document to the base class before this type's settings below are
            ' applied.
            MyBase.New(document)
            UseDescription = True
            ' Ties this document to the 長期_高齢者 work page key.
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_高齢者
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Clears the keys between the two bounds, both included, whichever order they come in.
        ''' Only declared enum members are removed.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermOldPersonKeys, ByVal endKey As DocumentLongTermOldPersonKeys)
            ' StartIndex takes the smaller bound and EndIndex the larger, so RemoveRange(5, 2) and
            ' RemoveRange(2, 5) both clear keys 2 through 5, and equal bounds clear just that one
            ' key.
            Dim StartIndex As DocumentLongTermOldPersonKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermOldPersonKeys = IIf(endKey > startKey, endKey, startKey)
            ' GetValues returns the members sorted by their underlying values, which lets the loop
            ' stop at the first member that reaches EndIndex.
            For Each Key As DocumentLongTermOldPersonKeys In [Enum].GetValues(GetType(DocumentLongTermOldPersonKeys))
                ' Members below StartIndex are passed over, and keys with no stored entry are left
                ' alone.
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                ' Checked after the removal so the upper bound itself is removed.
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        ''' <summary>
        ''' Each typed accessor below accepts only DocumentLongTermOldPersonKeys and passes the key
        ''' straight to the matching base helper.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentLongTermOldPersonKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermOldPersonKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermOldPersonKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        ''' <summary>
        ''' Writes through BaseSetValue, and RemoveValue below deletes a single key through
        ''' BaseRemoveValue.
        ''' </summary>
        Public Sub SetValue(ByVal key As DocumentLongTermOldPersonKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermOldPersonKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
