Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' Fixed list of stair slope options, filled like the riser list: each Add pairs a key with its
    ''' label, and Note repeats it.
    ''' </summary>
    <Serializable()> _
    Public Class UnitOPCStairsSlopeTypes
        Inherits DataFixedKeyCollection(Of UnitOPCStairsSlopeTypes, UnitOPCStairsSlopeTypeKeys)
        Public Sub New()
            ' Riser 175 mm and tread 275 mm give a slope of 7/11 and 2×175+275 = 625 mm, inside
            ' the 550–650 mm band.
            With Add(UnitOPCStairsSlopeTypeKeys.勾配_等級5, "勾配7/11以下、かつ、550mm ≦ 蹴上×2＋踏面 ≦ 650mm")
                .Note = "勾配7/11以下、かつ、550mm ≦ 蹴上×2＋踏面 ≦ 650mm"
            End With

            ' Tread 240 mm with riser 170 mm gives 2×170+240 = 580 mm, inside the band; no slope
            ' ratio is required.
            With Add(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2, "踏面240mm以上、かつ、550mm ≦ 蹴上×2＋踏面 ≦ 650mm")
                .Note = "踏面240mm以上、かつ、550mm ≦ 蹴上×2＋踏面 ≦ 650mm"
            End With

            With Add(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能, "エレベーター利用可能")
                .Note = "エレベーター利用可能"
            End With
        End Sub
    End Class


End Namespace
