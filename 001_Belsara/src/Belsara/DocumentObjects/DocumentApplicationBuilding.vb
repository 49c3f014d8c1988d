' Typed store for the building section of the application page, with descriptions turned off, plus
' a helper that turns the stored structure code into one of three broad construction categories.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects

    Public Class DocumentApplicationBuilding
        Inherits SimpleDocumentBase

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            UseDescription = False

            DisplayItemKey = ZALLALOR.WorkPageKeys.申請書_建築物に関する事項
        End Sub
#End Region

#Region "特殊"
#Region "構造種類"

        ''' <summary>
        ''' Reads the integer stored under 構造, or under 一部 when aPart is True, and finds the entry
        ''' in FixedDatas.ConstructionDetailTypes with that key. It maps ＳＲＣ造 and the ＲＣ造 kinds to
        ''' 鉄筋, the Ｓ造 kinds to 鉄骨, and the 木造 kinds to 木造. A value with no matching entry, or a
        ''' match outside these groups, yields None.
        ''' </summary>
        Public Function GetConstructionType(Optional ByVal aPart As Boolean = False) As ConstructionTypeKeys
            ' Assigning the function name sets the result for every path that reaches End Function
            ' without a Return.
            GetConstructionType = ConstructionTypeKeys.None

            Dim type As Integer = GetIntValue(If(aPart, DocumentApplicationBuildingKeys.一部, DocumentApplicationBuildingKeys.構造))

            For Each item As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys) In FixedDatas.ConstructionDetailTypes
                If item.Key = type Then
                    Select Case item.Key
                        Case ConstructionDetailTypeKeys.ＳＲＣ造, ConstructionDetailTypeKeys.ＲＣ造_プレハブ, ConstructionDetailTypeKeys.ＲＣ造_一般
                            Return ConstructionTypeKeys.鉄筋

                        Case ConstructionDetailTypeKeys.Ｓ造_プレハブ, ConstructionDetailTypeKeys.Ｓ造_一般
                            Return ConstructionTypeKeys.鉄骨

                        Case ConstructionDetailTypeKeys.木造_プレハブ, ConstructionDetailTypeKeys.木造_２Ｘ４, ConstructionDetailTypeKeys.木造_在来工法
                            Return ConstructionTypeKeys.木造

                    End Select
                    Exit For
                End If
            Next
        End Function

        ''' <summary>
        ''' Applies the same mapping to the value under 一部 instead of 構造.
        ''' </summary>
        Public Function GetSubConstructionType() As ConstructionTypeKeys
            GetSubConstructionType = GetConstructionType(True)
        End Function

#End Region
#End Region

#Region "文字列"
        Public Function GetValue(ByVal key As DocumentApplicationBuildingKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentApplicationBuildingKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentApplicationBuildingKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentApplicationBuildingKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region

    End Class

End Namespace
