' Holds the formaldehyde page of a dwelling unit's air-environment data and turns fixed-data
' choices into the keys under which that data is stored. The constructor ties the group to its
' owning document and sets the work page key 住戸_空気_ホルムアルデヒド. Each Convert function takes a
' fixed-data enum value and returns a DocumentUnitAirFormaldehydeKeys member, or None for any
' value it does not list. That enum is also the key type taken by the GetValue, SetValue and
' RemoveValue wrappers, which forward to the GroupDocumentBase storage.
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitAirFormaldehyde : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_空気_ホルムアルデヒド
        End Sub
#End Region

#Region "メソッド（逆"
        ''' <summary>
        ''' One material category maps to one of two key families. livingFlag True selects the
        ''' living-room (居室) key and False the above-ceiling (天井裏) key. For example, 特定建材 with
        ''' livingFlag False yields 天井裏使用建材_特定建材. Any other category returns None whatever the flag.
        ''' </summary>
        Public Function ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(ByVal key As UnitAirFormaldehydeInteriorMaterialTypeKeys, ByVal livingFlag As Boolean) As DocumentUnitAirFormaldehydeKeys
            Select Case key

                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.製材等
                    If livingFlag Then
                        Return DocumentUnitAirFormaldehydeKeys.居室使用建材_製材等
                    Else
                        Return DocumentUnitAirFormaldehydeKeys.天井裏使用建材_製材等
                    End If

                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                    If livingFlag Then
                        Return DocumentUnitAirFormaldehydeKeys.居室使用建材_特定建材
                    Else
                        Return DocumentUnitAirFormaldehydeKeys.天井裏使用建材_特定建材
                    End If

                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.その他の建材
                    If livingFlag Then
                        Return DocumentUnitAirFormaldehydeKeys.居室使用建材_その他の建材
                    Else
                        Return DocumentUnitAirFormaldehydeKeys.天井裏使用建材_その他の建材
                    End If
                Case Else
                    Return DocumentUnitAirFormaldehydeKeys.None
            End Select
        End Function
        ''' <summary>
        ''' The grades run opposite to the F-numbers: F4 gives 等級3, F3 gives 等級2 and F2 gives 等級1.
        ''' Any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitAirFormaldehydeLivingRankTypesKey(ByVal key As UnitAirFormaldehydeLivingRankTypeKeys) As DocumentUnitAirFormaldehydeKeys
            Select Case key
                Case UnitAirFormaldehydeLivingRankTypeKeys.F4_等級3
                    Return DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級3
                Case UnitAirFormaldehydeLivingRankTypeKeys.F3_等級2
                    Return DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級2
                Case UnitAirFormaldehydeLivingRankTypeKeys.F2_等級1
                    Return DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級1
                Case Else
                    Return DocumentUnitAirFormaldehydeKeys.None
            End Select
        End Function
        ''' <summary>
        ''' Only two grades exist here, unlike the living-room version. F2 or any other value
        ''' returns None, so a ceiling-space 等級1 key is never produced.
        ''' </summary>
        Public Function ConvertFromUnitAirFormaldehydeRoofRankTypesKey(ByVal key As UnitAirFormaldehydeRoofRankTypeKeys) As DocumentUnitAirFormaldehydeKeys
            Select Case key
                Case UnitAirFormaldehydeRoofRankTypeKeys.F4_等級3
                    Return DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_発散等級_等級3
                Case UnitAirFormaldehydeRoofRankTypeKeys.F3_等級2
                    Return DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_発散等級_等級2
                Case Else
                    Return DocumentUnitAirFormaldehydeKeys.None
            End Select
        End Function
#End Region

#Region "ドキュメントアイテムアクセスメソッド"

        ''' <summary>
        ''' These wrappers accept only this group's key enum and pass the key unchanged to the
        ''' matching Base method of GroupDocumentBase.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitAirFormaldehydeKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitAirFormaldehydeKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitAirFormaldehydeKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitAirFormaldehydeKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitAirFormaldehydeKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub
#End Region

    End Class

End Namespace
