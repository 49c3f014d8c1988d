' Typed store for the building's deterioration page, with two extra description groups registered
' at construction. It converts wooden pillar material categories to the matching document keys. It
' can also clear a contiguous span of its keys in one call.
Option Explicit On
Option Strict On

Imports ZALLALOR
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace Belsara.DocumentObjects
    Public Class DocumentBuildingDeterioration
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' The constructor registers both dictionaries in _descriptions as グループ2 and グループ3, so they
        ''' are the same instances reached through that collection.
        ''' </summary>
        Protected _2ndDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _3rdDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True

            DisplayItemKey = WorkPageKeys.住棟_劣化の軽減

            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
        End Sub
#End Region


        ''' <summary>
        ''' 木造_外壁の軸組等　外壁通気構造等_柱_材種区分Enumをドキュメントキーに変換します。
        ''' </summary>
        ''' <param name="key">木造_外壁の軸組等　外壁通気構造等_柱_材種区分Enum</param>
        ''' <returns>現行ドキュメントキー</returns>
        ''' <remarks></remarks>
        Public Function ConvertFromBuildingDeteriorationWoodenPillarTypeKey(key As BuildingDeteriorationWoodenPillarTypeKeys) As DocumentBuildingDeteriorationKeys
            ' Each of the six listed pillar categories has exactly one counterpart key. For
            ' example, 製材集成材等小径13_5cm maps to the key ending 小計135mm, and 製材集成材等小径12cm maps to the
            ' key ending 小計120mm. Any value not listed gives None.
            Select Case key
                Case BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等薬剤処理
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理
                Case BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径13_5cm
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm
                Case BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径12cm
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm
                Case BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1小径12cm以上
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm
                Case BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1
                Case BuildingDeteriorationWoodenPillarTypeKeys.耐久性区分D1のうちヒノキ等の高耐久樹種
                    Return DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種
                Case Else
                    Return DocumentBuildingDeteriorationKeys.None
            End Select
        End Function

#Region "文字列"

        ''' <summary>
        ''' Uses the same inclusive, order-insensitive range removal as DocumentLongTermApplication.
        ''' The bounds are swapped if needed, and only defined members of
        ''' DocumentBuildingDeteriorationKeys between them are removed, directly from
        ''' _dataDictionary. For example, with members A &lt; B &lt; C, RemoveRange(C, A) removes A,
        ''' B and C.
        ''' </summary>
        Public Overridable Sub RemoveRange(ByVal startKey As DocumentBuildingDeteriorationKeys, ByVal endKey As DocumentBuildingDeteriorationKeys)
            Dim s As DocumentBuildingDeteriorationKeys
            Dim e As DocumentBuildingDeteriorationKeys
            s = If(startKey < endKey, startKey, endKey)
            e = If(endKey > startKey, endKey, startKey)
            For Each key As DocumentBuildingDeteriorationKeys In [Enum].GetValues(GetType(DocumentBuildingDeteriorationKeys))
                If key > e Then Exit For
                If key < s Then Continue For
                If _dataDictionary.ContainsKey(key) Then
                    _dataDictionary.Remove(key)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Keys reach the base store as their underlying integers, so member values, not names,
        ''' identify the stored entries.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentBuildingDeteriorationKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentBuildingDeteriorationKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentBuildingDeteriorationKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentBuildingDeteriorationKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentBuildingDeteriorationKeys)
            BaseRemoveValue(CInt(key))
        End Sub
#End Region

    End Class

End Namespace
