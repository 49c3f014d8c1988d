' Holds light floor sound values and forwards reads and writes to the base class's value methods.
' Keys come either from a block key plus an offset key or from a block index plus an offset.
' Grouping renumbers the groups so that those EqualDataDictionary reports as equal share one
' ArrangedGroupNumber, numbered from 1 in order of first appearance.
Namespace Belsara.DocumentObjects
    Public Class DocumentUnitSoundLightFloor
        Inherits GroupDocumentBase

        Sub New(ByVal document As Document)
            MyBase.New(document)
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_音_軽量床
        End Sub

        ''' <summary>データ キーを取得します</summary>
        ''' <param name="offsetKey">データを識別する番号を指定します</param>
        Public Function GetDataKey(ByVal blockKey As DocumentUnitSoundLightFloorBlockKeys, ByVal offsetKey As DocumentUnitSoundLightFloorKeys) As DocumentUnitSoundLightFloorKeys
            ' The key is simply the sum of the two enum values, so a block of value 300 and an
            ' offset of value 5 give 305.
            Return CType(CInt(blockKey) + CInt(offsetKey), DocumentUnitSoundLightFloorKeys)
        End Function

        ''' <summary>データ キーを取得します</summary>
        ''' <param name="blockIndex">ブロックのインデックス番号を指定します</param>
        Public Function GetDataKey(ByVal blockIndex As Integer, ByVal offsetKey As DocumentUnitSoundLightFloorKeys) As DocumentUnitSoundLightFloorKeys
            ' Each block spans 200 key values from 100: blockIndex 1 with an offset of value 7
            ' gives 100 + 200 + 7 = 307. Neighbouring blocks stay apart only while the offset is
            ' below 200.
            Return CType(100 + blockIndex * 200 + offsetKey, DocumentUnitSoundLightFloorKeys)
        End Function

        Public Overrides Sub Grouping()
            Dim no As Integer = 1
            Dim targets As New List(Of Integer)
            Dim arrangedGroups As New List(Of Group)
            ' targets holds only 1 and is passed unchanged to every EqualDataDictionary call.
            targets.Add(1)

            '' 同一項目によるグループ番号の再編成を行う
            '' Rule A ) 名称 および　次数が同一のグループは有効な　同じ番号が付与される
            '' Rule B ) それ以外は異なるグループ番号が付与される
            '' Rule C ) 異なる名称 および　次数のグループは異なる　同じ番号が付与される

            For Each One In Me.Groups
                ' A group already numbered as a match of an earlier one is skipped, so no rises
                ' once per distinct class: groups A, B, C with C equal to A get 1, 2 and 1.
                If arrangedGroups.Contains(One) Then Continue For
                '' 名称および次数の値
                One.ArrangedGroupNumber = no
                arrangedGroups.Add(One)
                '' その他項目が　同一の場合、同じグループに
                For Each Two In Me.Groups
                    ' Skipping numbered groups, One included, lets only groups not yet placed take
                    ' One's number.
                    If arrangedGroups.Contains(Two) Then Continue For
                    If One.EqualDataDictionary(Two, targets) Then
                        Two.ArrangedGroupNumber = no
                        arrangedGroups.Add(Two)
                    End If
                Next
                '' Rule C
                no += 1
            Next

        End Sub

        Public Function GetValue(ByVal key As DocumentUnitSoundLightFloorKeys) As String
            Return BaseGetValue(key)
        End Function

        Public Function GetIntValue(ByVal key As DocumentUnitSoundLightFloorKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        Public Function GetBoolValue(ByVal key As DocumentUnitSoundLightFloorKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        Public Function TryGetValue(ByVal key As DocumentUnitSoundLightFloorKeys, ByRef value As String) As Boolean
            Return BaseTryGetValue(key, value)
        End Function

        Public Sub SetValue(ByVal key As DocumentUnitSoundLightFloorKeys, ByVal value As String)
            BaseSetValue(key, value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentUnitSoundLightFloorKeys)
            BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
