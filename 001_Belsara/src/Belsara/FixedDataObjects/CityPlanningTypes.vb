' Builds the fixed lookup of city-planning area categories. The constructor registers each key
' with its display text through the inherited Add, then sets the Note of the returned item to that
' same text. The enum inside #If False is excluded from compilation, so editing it changes nothing
' here.
Namespace Belsara.FixedDataObjects
#If False Then
<Serializable()> Public Enum CityPlanningTypeKeys
    ''' <summary>市街化区域</summary>
    市街化区域
    ''' <summary>市街化調整区域</summary>
    市街化調整区域
    ''' <summary>区域区分未設定</summary>
    区域区分未設定
    ''' <summary>準都市計画区域内</summary>
    準都市計画区域内
    ''' <summary>都市及び準都市計画区域外</summary>
    区域外
    ''' <summary>その他</summary>
    その他
End Enum
#End If
<Serializable()> Public Class CityPlanningTypes
    Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of CityPlanningTypes, CityPlanningTypeKeys)
    Public Sub New()
        With Me.Add(CityPlanningTypeKeys.市街化区域, "市街化区域")
            .Note = "市街化区域"
        End With
        With Me.Add(CityPlanningTypeKeys.市街化調整区域, "市街化調整区域")
            .Note = "市街化調整区域"
        End With
        With Me.Add(CityPlanningTypeKeys.区域区分未設定, "区域区分未設定")
            .Note = "区域区分未設定"
        End With
        With Me.Add(CityPlanningTypeKeys.準都市計画区域内, "準都市計画区域内")
            .Note = "準都市計画区域内"
        End With
        ' The 区域外 entry is the only one whose label and Note differ from its key name; they carry
        ' the full 都市及び準都市計画区域外 wording.
        With Me.Add(CityPlanningTypeKeys.区域外, "都市及び準都市計画区域外")
            .Note = "都市及び準都市計画区域外"
        End With
        With Me.Add(CityPlanningTypeKeys.その他, "その他")
            .Note = "その他"
        End With
    End Sub
End Class
End Namespace
