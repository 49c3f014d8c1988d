' Typed store for the building renewal page. The constructor enables descriptions, fixes the page
' key and registers one extra description dictionary as グループ2. The accessors cast
' DocumentBuildingRenewalKeys to Integer.
Option Explicit On
Option Strict On

Imports Belsara.FixedDataObjects
Imports ZALLALOR
Imports ZALLALOR.PerformanceItems

Namespace Belsara.DocumentObjects
    Public Class DocumentBuildingRenewal
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' Shared by reference with _descriptions, so entries added here appear under グループ2 there.
        ''' </summary>
        Protected _secondDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            UseDescription = True

            DisplayItemKey = WorkPageKeys.住棟_更新対策

            _secondDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            _descriptions.Add(DescriptionGroupKeys.グループ2, _secondDescriptionItems)
        End Sub
#End Region

#Region "文字列"
        ''' <summary>
        ''' Renumbering members of DocumentBuildingRenewalKeys changes which stored entry each name
        ''' reaches.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentBuildingRenewalKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentBuildingRenewalKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentBuildingRenewalKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentBuildingRenewalKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region

    End Class

End Namespace
