' Keeps the 長期_維持管理 work page on SimpleDocumentBase. The constructor turns descriptions on, sets
' the page key and adds description groups グループ2 and グループ3. The DocumentLongTermMaintenanceKeys
' accessors forward to the base's generic methods.
Namespace Belsara.DocumentObjects

    Public Class DocumentLongTermMaintenance
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' These point at the same dictionaries the constructor registers in _descriptions, so
        ''' edits through them are part of the document's descriptions.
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
            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_維持管理
            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)()
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
        End Sub
#End Region

#Region " SimpleDocumentBase Implementation "

        ''' <summary>
        ''' Example: with declared members valued 7, 8 and 9, RemoveRange(9, 7) and RemoveRange(7,
        ''' 9) both delete whichever of those are present; members past 9 are never reached.
        ''' </summary>
        Public Overridable Overloads Sub RemoveRange(ByVal startKey As DocumentLongTermMaintenanceKeys, ByVal endKey As DocumentLongTermMaintenanceKeys)
            Dim StartIndex As DocumentLongTermMaintenanceKeys = IIf(startKey < endKey, startKey, endKey)
            Dim EndIndex As DocumentLongTermMaintenanceKeys = IIf(endKey > startKey, endKey, startKey)
            ' Relies on Enum.GetValues listing members in value order, so while values are
            ' non-negative the early exit cannot skip a member inside the span.
            For Each Key As DocumentLongTermMaintenanceKeys In [Enum].GetValues(GetType(DocumentLongTermMaintenanceKeys))
                If Key >= StartIndex AndAlso _dataDictionary.ContainsKey(Key) Then
                    _dataDictionary.Remove(Key)
                End If
                If Key >= EndIndex Then Exit For
            Next Key
        End Sub
        Public Overloads Function GetValue(ByVal key As DocumentLongTermMaintenanceKeys) As String
            Return BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentLongTermMaintenanceKeys) As Integer
            Return BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentLongTermMaintenanceKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function
        Public Sub SetValue(ByVal key As DocumentLongTermMaintenanceKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentLongTermMaintenanceKeys)
            Me.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
