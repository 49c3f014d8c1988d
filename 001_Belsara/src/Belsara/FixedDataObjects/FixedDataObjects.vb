' Builds fixed lookup tables of selectable options, one class per option group, each holding
' enum-keyed entries with display text. Every class follows the same pattern. Its parameterless
' constructor calls the base constructor, then registers each entry through Add and sets Note on
' the returned item inside a With block. A newly constructed instance is complete, since all
' entries are created there. Each class passes itself and its own key enum as the generic
' arguments of DataFixedKeyCollection.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' Stair riser options, keyed by UnitOPEStairsRiserTypeKeys, whose names carry the grade
    ''' numbers each option covers.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitOPEStairsRiserTypes
        Inherits DataFixedKeyCollection(Of UnitOPEStairsRiserTypes, UnitOPEStairsRiserTypeKeys)

        ''' <summary>
        ''' The base constructor runs before any entry is added. The five Add calls then fill the
        ''' table in the order written.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' Add takes the key and label text and returns the new entry, which the With block
            ' uses to set Note. In every entry of this file, Note repeats the label word for word.
            With Me.Add(UnitOPEStairsRiserTypeKeys.蹴込み_等級5_等級4, "蹴込みが30mm以下、かつ、蹴込み板設置")
                .Note = "蹴込みが30mm以下、かつ、蹴込み板設置"
            End With
            With Me.Add(UnitOPEStairsRiserTypeKeys.蹴込み_等級3_等級2, "蹴込みが30mm以下")
                .Note = "蹴込みが30mm以下"
            End With
            With Me.Add(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級5_等級4, "ホームエレベーター設置、かつ、蹴込みが30mm以下")
                .Note = "ホームエレベーター設置、かつ、蹴込みが30mm以下"
            End With
            With Me.Add(UnitOPEStairsRiserTypeKeys.ホームエレベーター設置_等級3_等級2, "ホームエレベーター設置")
                .Note = "ホームエレベーター設置"
            End With
            With Me.Add(UnitOPEStairsRiserTypeKeys.日常生活空間外の階段_等級4, "日常生活区間外の階段、かつ、蹴込みが30mm以下")
                .Note = "日常生活区間外の階段、かつ、蹴込みが30mm以下"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' Stair slope options. The texts state limits such as a maximum slope ratio and a 550mm to
    ''' 650mm range for twice the riser plus the tread.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitOPEStairsSlopeTypes
        Inherits DataFixedKeyCollection(Of UnitOPEStairsSlopeTypes, UnitOPEStairsSlopeTypeKeys)

        Public Sub New()
            MyBase.New()
            ' For example, a 180mm riser and a 250mm tread give 180×2+250 = 610mm, which is inside
            ' the band that this entry and the next both require.
            With Me.Add(UnitOPEStairsSlopeTypeKeys.勾配_等級5_等級4, "勾配6/7以下、かつ、550mm≦蹴上×2＋踏面≦650mm")
                .Note = "勾配6/7以下、かつ、550mm≦蹴上×2＋踏面≦650mm"
            End With
            With Me.Add(UnitOPEStairsSlopeTypeKeys.勾配_等級3_等級2, "勾配22/21以下、550㎜≦蹴上×2＋踏面≦650㎜、かつ、踏面195㎜以上")
                .Note = "勾配22/21以下、550㎜≦蹴上×2＋踏面≦650㎜、かつ、踏面195㎜以上"
            End With
            ' The two home-elevator entries here match those in UnitOPEStairsRiserTypes and are
            ' split by the same grade pairs in their key names.
            With Me.Add(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級5_等級4, "ホームエレベーター設置、かつ、等級3の勾配等の基準に適合")
                .Note = "ホームエレベーター設置、かつ、等級3の勾配等の基準に適合"
            End With
            With Me.Add(UnitOPEStairsSlopeTypeKeys.ホームエレベーター設置_等級3_等級2, "ホームエレベーター設置")
                .Note = "ホームエレベーター設置"
            End With
            With Me.Add(UnitOPEStairsSlopeTypeKeys.日常生活空間外の階段, "日常生活空間外の階段、かつ、等級３の勾配等の基準に適合")
                .Note = "日常生活空間外の階段、かつ、等級３の勾配等の基準に適合"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' Toilet room dimension options. Each label gives alternative size conditions.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitOPEToiletDimensionTypes
        Inherits DataFixedKeyCollection(Of UnitOPEToiletDimensionTypes, UnitOPEToiletDimensionTypeKeys)

        Public Sub New()
            MyBase.New()
            ' This label holds two alternatives: a short inner side of at least 1,300mm, or a
            ' short side at least the back-wall-to-bowl-front distance plus 500mm. A 750mm
            ' distance therefore needs 1,250mm.
            With Me.Add(UnitOPEToiletDimensionTypeKeys.短辺内法1300mm以上_工事を伴わない撤去を含む, "短辺内法1,300㎜以上(工事を伴わない撤去を含む)、又は、短辺内法が背壁から便器先端の寸法＋500㎜以上(工事を伴わない撤去を含む)")
                .Note = "短辺内法1,300㎜以上(工事を伴わない撤去を含む)、又は、短辺内法が背壁から便器先端の寸法＋500㎜以上(工事を伴わない撤去を含む)"
            End With
            ' This entry needs 500mm both in front of and beside the bowl, while the next entry
            ' accepts front or side.
            With Me.Add(UnitOPEToiletDimensionTypeKeys.短辺内法1100mm以上長辺内法1300mm以上, "短辺内法1,100㎜以上　かつ　長辺内法1,300㎜以上(軽微な改造を含む)もしくは、便器の前方及び側方に500㎜以上(ドアの開放又は軽微な改造による長さを含む)")
                .Note = "短辺内法1,100㎜以上　かつ　長辺内法1,300㎜以上(軽微な改造を含む)もしくは、便器の前方及び側方に500㎜以上(ドアの開放又は軽微な改造による長さを含む)"
            End With
            With Me.Add(UnitOPEToiletDimensionTypeKeys.長辺内法1300mm以上_軽微な改造を含む, "長辺内法1,300㎜以上(軽微な改造を含む)もしくは、便器の前方又は側方に500㎜以上(ドアの開放又は軽微な改造による長さを含む)")
                .Note = "長辺内法1,300㎜以上(軽微な改造を含む)もしくは、便器の前方又は側方に500㎜以上(ドアの開放又は軽微な改造による長さを含む)"
            End With
            With Me.Add(UnitOPEToiletDimensionTypeKeys.腰掛け式便器を設置, "腰掛け式便器を設置")
                .Note = "腰掛け式便器を設置"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' Ventilated-layer options. Two of these labels appear word for word in
    ''' UnitThermalHeatBridgeTypes, under a different key enum.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalAeratedZoneTypes
        Inherits DataFixedKeyCollection(Of UnitThermalAeratedZoneTypes, UnitThermalAeratedZoneTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalAeratedZoneTypeKeys.通気層の設置, "通気層の設置(繊維系断熱材を使用する場合は防風層を設置)")
                .Note = "通気層の設置(繊維系断熱材を使用する場合は防風層を設置)"
            End With
            With Me.Add(UnitThermalAeratedZoneTypeKeys.除外規定適用, "除外規定適用(添付図書に内容を記載)")
                .Note = "除外規定適用(添付図書に内容を記載)"
            End With
            With Me.Add(UnitThermalAeratedZoneTypeKeys.認定書等の活用, "認定書等(品確法)の活用")
                .Note = "認定書等(品確法)の活用"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' There are two options: meeting the annual heating and cooling load reference value, or using
    ''' a specially certified calculation method.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalAnnualHeatCoolLoadTypes
        Inherits DataFixedKeyCollection(Of UnitThermalAnnualHeatCoolLoadTypes, UnitThermalAnnualHeatCoolLoadTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalAnnualHeatCoolLoadTypeKeys.年間暖冷房負荷の基準値に適合, "年間暖冷房負荷の基準値に適合")
                .Note = "年間暖冷房負荷の基準値に適合"
            End With
            With Me.Add(UnitThermalAnnualHeatCoolLoadTypeKeys.特別評価方法認定を受けた計算方法, "特別評価方法認定を受けた計算方法である")
                .Note = "特別評価方法認定を受けた計算方法である"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' Thermal bridge options. The last two entries repeat those of UnitThermalAeratedZoneTypes.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalHeatBridgeTypes
        Inherits DataFixedKeyCollection(Of UnitThermalHeatBridgeTypes, UnitThermalHeatBridgeTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalHeatBridgeTypeKeys.断熱補強有り, "断熱補強有り")
                .Note = "断熱補強有り"
            End With
            With Me.Add(UnitThermalHeatBridgeTypeKeys.除外規定適用, "除外規定適用(添付図書に内容を記載)")
                .Note = "除外規定適用(添付図書に内容を記載)"
            End With
            With Me.Add(UnitThermalHeatBridgeTypeKeys.認定書等の活用, "認定書等(品確法)の活用")
                .Note = "認定書等(品確法)の活用"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' All three labels concern summer solar gain criteria: a whole-building coefficient, windows,
    ''' and fittings.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalHeatLossCoefficientTypes
        Inherits DataFixedKeyCollection(Of UnitThermalHeatLossCoefficientTypes, UnitThermalHeatLossCoefficientTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalHeatLossCoefficientTypeKeys.夏期日射取得係数計算の基準適合, "夏期日射取得係数(μ値)計算の基準適合")
                .Note = "夏期日射取得係数(μ値)計算の基準適合"
            End With
            With Me.Add(UnitThermalHeatLossCoefficientTypeKeys.窓の夏期日射侵入率基準に適合, "窓の夏期日射侵入率(η値)基準に適合")
                .Note = "窓の夏期日射侵入率(η値)基準に適合"
            End With
            With Me.Add(UnitThermalHeatLossCoefficientTypeKeys.夏期日射に関する建具等の基準に適合, "夏期日射に関する建具等の基準に適合")
                .Note = "夏期日射に関する建具等の基準に適合"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' There are two ways to state the criterion: heat transmittance or thermal resistance.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalHeatThroughRatioBodyTypes
        Inherits DataFixedKeyCollection(Of UnitThermalHeatThroughRatioBodyTypes, UnitThermalHeatThroughRatioBodyTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalHeatThroughRatioBodyTypeKeys.熱貫流率, "熱貫流率")
                .Note = "熱貫流率"
            End With
            With Me.Add(UnitThermalHeatThroughRatioBodyTypeKeys.熱抵抗値, "熱抵抗値")
                .Note = "熱抵抗値"
            End With
        End Sub

    End Class

    ''' <summary>
    ''' This class shares the heat transmittance label with the previous class but has a
    ''' fittings-standard entry in place of thermal resistance.
    ''' </summary>
    <System.Serializable()> _
    Public Class UnitThermalHeatThroughRatioOpeningTypes
        Inherits DataFixedKeyCollection(Of UnitThermalHeatThroughRatioOpeningTypes, UnitThermalHeatThroughRatioOpeningTypeKeys)

        Public Sub New()
            MyBase.New()
            With Me.Add(UnitThermalHeatThroughRatioOpeningTypeKeys.熱貫流率, "熱貫流率")
                .Note = "熱貫流率"
            End With
            With Me.Add(UnitThermalHeatThroughRatioOpeningTypeKeys.建具等基準, "建具等基準")
                .Note = "建具等基準"
            End With
        End Sub

    End Class
End Namespace
