' Holds heavy floor sound values, addressed by keys that add a block key to an offset key, and
' forwards reads and writes to the base class's value methods. Grouping renumbers the groups so
' that those EqualDataDictionary reports as equal share one ArrangedGroupNumber, numbered from 1
' in order of first appearance.
Namespace Belsara.DocumentObjects
    Public Class DocumentUnitSoundHeavyFloor
        Inherits GroupDocumentBase

        Sub New(ByVal document As Document)
            MyBase.New(document)
            DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_音_重量床
        End Sub

        ''' <summary>データ キーを取得します</summary>
        ''' <param name="offsetKey">データを識別する番号を指定します</param>
        Public Function GetDataKey(ByVal blockKey As DocumentUnitSoundHeavyFloorBlockKeys, ByVal offsetKey As DocumentUnitSoundHeavyFloorKeys) As DocumentUnitSoundHeavyFloorKeys
            ' The key is simply the sum of the two enum values, so a block of value 300 and an
            ' offset of value 5 give 305.
            Return CType(CInt(blockKey) + CInt(offsetKey), DocumentUnitSoundHeavyFloorKeys)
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
                ' once per distinct class: groups A, B, C with B equal to A get 1, 1 and 2.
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

        Public Function GetValue(ByVal key As DocumentUnitSoundHeavyFloorKeys) As String
            Return BaseGetValue(key)
        End Function

        Public Function GetIntValue(ByVal key As DocumentUnitSoundHeavyFloorKeys) As Integer
            Return BaseGetIntValue(key)
        End Function

        Public Function GetBoolValue(ByVal key As DocumentUnitSoundHeavyFloorKeys) As Boolean
            Return BaseGetBoolValue(key)
        End Function

        Public Function TryGetValue(ByVal key As DocumentUnitSoundHeavyFloorKeys, ByRef value As String) As Boolean
            Return BaseTryGetValue(key, value)
        End Function

        Public Sub SetValue(ByVal key As DocumentUnitSoundHeavyFloorKeys, ByVal value As String)
            BaseSetValue(key, value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentUnitSoundHeavyFloorKeys)
            BaseRemoveValue(key)
        End Sub

    End Class
End Namespace
