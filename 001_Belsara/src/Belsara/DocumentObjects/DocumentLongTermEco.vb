' Holds the 長期_省エネ work page on SimpleDocumentBase. The constructor registers three description
' groups, グループ2 through グループ4. The class exposes enum-keyed get, try-get, set and remove calls
' that forward to the base's generic methods. RemoveRange walks the declared keys to clear an
' inclusive span.
Namespace Belsara.DocumentObjects

    Public Class DocumentLongTermEco
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' These three fields alias the dictionaries stored in _descriptions under グループ2, グループ3 and
        ''' グループ4, so either path edits the same entries.
        ''' </summary>
        Protected _2ndDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _3rdDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _4thDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing

#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_省エネ
            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
            _4thDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ4, _4thDescriptionItems)
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Bounds are reordered first, so RemoveRange(k12, k10) and RemoveRange(k10, k12) both
        ''' remove whichever of the keys valued 10, 11 and 12 are present and declared in
        ''' DocumentLongTermEcoKeys.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermEcoKeys, ByVal endKey As DocumentLongTermEcoKeys)
            Dim StartIndex As DocumentLongTermEcoKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermEcoKeys = IIf(endKey > startKey, endKey, startKey)
            For Each Key As DocumentLongTermEcoKeys In [Enum].GetValues(GetType(DocumentLongTermEcoKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        Public Overloads Function GetValue(ByVal key As DocumentLongTermEcoKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermEcoKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermEcoKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        ''' <summary>
        ''' Returns the base lookup's success flag and puts the value in the ByRef argument, letting
        ''' a caller tell an absent key from a stored one in a single call.
        ''' </summary>
        Public Overloads Function TryGetValue(ByVal key As DocumentLongTermEcoKeys, ByRef value As String) As Boolean
            Return Me.BaseTryGetValue(key, value)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermEcoKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermEcoKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
