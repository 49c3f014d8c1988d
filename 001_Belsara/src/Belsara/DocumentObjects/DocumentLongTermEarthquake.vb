' Gives the 長期_耐震性 work page enum-keyed access to SimpleDocumentBase: the constructor turns
' descriptions on and sets the page key, and each accessor hands its key to the matching Base*
' method. No extra description groups are registered here.
Namespace Belsara.DocumentObjects

    ''' <summary>長期・耐震性</summary>
    Public Class DocumentLongTermEarthquake
        Inherits SimpleDocumentBase

#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_耐震性
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Removes the declared keys from the smaller to the larger argument, both inclusive; the
        ''' loop exits only after handling the member at or beyond the upper bound, and integer keys
        ''' with no enum member are not touched.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermEarthquakeKeys, ByVal endKey As DocumentLongTermEarthquakeKeys)
            Dim StartIndex As DocumentLongTermEarthquakeKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermEarthquakeKeys = IIf(endKey > startKey, endKey, startKey)
            For Each Key As DocumentLongTermEarthquakeKeys In [Enum].GetValues(GetType(DocumentLongTermEarthquakeKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        ''' <summary>
        ''' Thin typed forwarders; missing-key and parsing behaviour come from the base.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentLongTermEarthquakeKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermEarthquakeKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermEarthquakeKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermEarthquakeKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermEarthquakeKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
