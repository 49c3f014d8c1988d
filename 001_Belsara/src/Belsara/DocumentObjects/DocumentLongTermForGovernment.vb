' Stores the 長期_設計内容説明書行政用 work page for a Document on SimpleDocumentBase. The constructor enables
' descriptions, sets the page key and adds groups グループ2 and グループ3 to _descriptions. Everything
' else converts DocumentLongTermForGovernmentKeys into the base's generic calls.
Namespace Belsara.DocumentObjects

    ''' <summary>長期・設計内容説明書行政用</summary>
    Public Class DocumentLongTermForGovernment
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' References to the group dictionaries created in the constructor; they are the same
        ''' objects as the _descriptions entries, not copies.
        ''' </summary>
        Protected _2ndDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _3rdDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing

#Region " Constractors "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_設計内容説明書行政用
            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Removes the inclusive span between the two keys in either argument order; a key is
        ''' removed only if it is both a declared enum member and present in _dataDictionary.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermForGovernmentKeys, ByVal endKey As DocumentLongTermForGovernmentKeys)
            Dim StartIndex As DocumentLongTermForGovernmentKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermForGovernmentKeys = IIf(endKey > startKey, endKey, startKey)
            For Each Key As DocumentLongTermForGovernmentKeys In [Enum].GetValues(GetType(DocumentLongTermForGovernmentKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                ' The exit comes after the removal check, so the upper bound is part of the span.
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        ''' <summary>
        ''' Typed wrappers; results for absent keys depend on the base methods.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentLongTermForGovernmentKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermForGovernmentKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermForGovernmentKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermForGovernmentKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermForGovernmentKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
