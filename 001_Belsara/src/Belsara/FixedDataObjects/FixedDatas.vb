' Gathers every fixed lookup collection of the program into one class that cannot be instantiated,
' its constructor being private, and exposes each collection as a Shared ReadOnly field. Each
' field is built by its own New initializer. The language runs these initializers in declaration
' order inside the type's shared initialization, which happens once per application domain. Load
' reads a long list of these fields. This makes all the collections exist once Load returns,
' instead of being built at some later first use.
Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' 定数データコレクションクラス
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public NotInheritable Class FixedDatas

#Region "Constructor Definitions"

#End Region ' Constructor Definitions

#Region "Sub Class Definitions"
#End Region ' Sub Class Definitions

#Region "Constant Definitions"
#End Region ' Constant Definitions

#Region "Field Definitions"
        ''' <summary>
        ''' The shared initializer runs these in the order written, top to bottom through both
        ''' regions. If one collection's constructor read another FixedDatas field declared below
        ''' it, it would see Nothing. Keep that order in mind when moving lines.
        ''' </summary>
        Public Shared ReadOnly AssessItemTypes As New AssessItemTypes
        Public Shared ReadOnly DisplayItemTypes As New DisplayItemTypes
        ''' <summary>
        ''' Builds the 34 evaluation items, their must-select flags and their AssessItemKeys groups
        ''' in one constructor call. It uses only the AssessItemKeys enum, not the AssessItemTypes
        ''' field above.
        ''' </summary>
        Public Shared ReadOnly EvaluationItemTypes As New EvaluationItemTypes
        Public Shared ReadOnly Prefectures As New PrefectureCollection
        Public Shared ReadOnly EnergySavingRegionTypes As New EnergySavingRegionTypeCollection
        Public Shared ReadOnly EnergySavingRegions As New EnergySavingRegionCollection
#End Region ' Field Definitions

#Region "Property Definitions"
        ''' <summary>
        ''' These are still shared fields like those above, despite the region name. Being ReadOnly,
        ''' each reference is set once by the initializer and cannot be replaced later. The contents
        ''' of each collection are not protected by this.
        ''' </summary>
        Public Shared ReadOnly PrefectureTypes As New PrefectureTypes
        Public Shared ReadOnly PerformanceIndicationTypes As New PerformanceIndicationTypes
        Public Shared ReadOnly ArchitectLicenseTypes As New ArchitectLicenseTypes
        Public Shared ReadOnly ArchitectsOfficeTypes As New ArchitectsOfficeTypes
        Public Shared ReadOnly CityPlanningTypes As New CityPlanningTypes
        Public Shared ReadOnly DisasterAreaTypes As New DisasterAreaTypes
        Public Shared ReadOnly ResidentialTypes As New ResidentialTypes
        Public Shared ReadOnly ConstructionTypes As New ConstructionTypes
        Public Shared ReadOnly ConstructionDetailTypes As New ConstructionDetailTypes
        Public Shared ReadOnly OwnershipTypes As New OwnershipTypes
        Public Shared ReadOnly BuildingStructureGroundSurveyMethodTypes As New BuildingStructureGroundSurveyMethodTypes
        Public Shared ReadOnly BuildingStructureGroundImproveMethodTypes As New BuildingStructureGroundImproveMethodTypes
        Public Shared ReadOnly BuildingDeteriorationWoodenPillarTypes As New BuildingDeteriorationWoodenPillarTypes
        Public Shared ReadOnly UnitFireSensorAlarmTypes As New UnitFireSensorAlarmTypes
        Public Shared ReadOnly UnitFireSensorLocationTypes As New UnitFireSensorLocationTypes
        Public Shared ReadOnly UnitFireAlarmLocationTypes As New UnitFireAlarmLocationTypes
        Public Shared ReadOnly UnitFireAlarmSpecTypes As New UnitFireAlarmSpecTypes
        Public Shared ReadOnly UnitFireSensorAlarmOtherTypes As New UnitFireSensorAlarmOtherTypes
        Public Shared ReadOnly UnitFireSensorLocationOtherTypes As New UnitFireSensorLocationOtherTypes
        Public Shared ReadOnly UnitFireSafetySmokeTypes As New UnitFireSafetySmokeTypes
        Public Shared ReadOnly UnitFireSafetyShapeTypes As New UnitFireSafetyShapeTypes
        Public Shared ReadOnly UnitFireSafetyFirePreventionSpecTypes As New UnitFireSafetyFirePreventionSpecTypes
        Public Shared ReadOnly UnitFireEscapeEvacuationToolTypes As New UnitFireEscapeEvacuationToolTypes
        Public Shared ReadOnly UnitFireRankFireResistanceHourTypes As New UnitFireRankFireResistanceHourTypes
        Public Shared ReadOnly UnitAirFormaldehydeInteriorMaterialTypes As New UnitAirFormaldehydeInteriorMaterialTypes
        Public Shared ReadOnly UnitAirFormaldehydeLivingRankTypes As New UnitAirFormaldehydeLivingRankTypes
        Public Shared ReadOnly UnitAirFormaldehydeRoofRankTypes As New UnitAirFormaldehydeRoofRankTypes
        Public Shared ReadOnly UnitAirVentilationTypes As New UnitAirVentilationTypes
        Public Shared ReadOnly UnitAirVentilationCountermeasureTypes As New UnitAirVentilationCountermeasureTypes
        Public Shared ReadOnly UnitThermalHeatLossCoefTypes As New UnitThermalHeatLossCoefficientTypes
        Public Shared ReadOnly UnitThermalAnnualHeatCoolLoadTypes As New UnitThermalAnnualHeatCoolLoadTypes
        Public Shared ReadOnly UnitThermalHeatThroughRatioBodyTypes As New UnitThermalHeatThroughRatioBodyTypes
        Public Shared ReadOnly UnitThermalHeatThroughRatioOpeningTypes As New UnitThermalHeatThroughRatioOpeningTypes
        Public Shared ReadOnly UnitThermalHeatThroughRatioSolarradiationTypes As New UnitThermalHeatThroughRatioSolarradiationTypes
        Public Shared ReadOnly UnitThermalVapourBarrierTypes As New UnitThermalVapourBarrierTypes
        Public Shared ReadOnly UnitThermalAeratedZoneTypes As New UnitThermalAeratedZoneTypes
        Public Shared ReadOnly UnitThermalHeatBridgeTypes As New UnitThermalHeatBridgeTypes
        Public Shared ReadOnly UnitOPERoomArrangementTypes As New UnitOPERoomArrangementTypes
        Public Shared ReadOnly UnitOPELevelLifespaceTypes As New UnitOPELevelLifespaceTypes
        Public Shared ReadOnly UnitOPEStairsSlopeTypes As New UnitOPEStairsSlopeTypes
        Public Shared ReadOnly UnitOPEStairsRiserTypes As New UnitOPEStairsRiserTypes
        Public Shared ReadOnly UnitOPEStairsFormTypes As New UnitOPEStairsFormTypes
        Public Shared ReadOnly UnitOPEStairsAntiSlipTypes As New UnitOPEStairsAntiSlipTypes
        Public Shared ReadOnly UnitOPEStairsNosingTypes As New UnitOPEStairsNosingTypes
        Public Shared ReadOnly UnitOPEHandrailSetupTypes As New UnitOPEHandrailSetupTypes
        Public Shared ReadOnly UnitOPEPassageWidthTypes As New UnitOPEPassageWidthTypes
        Public Shared ReadOnly UnitOPEDoorwayWidthTypes As New UnitOPEDoorwayWidthTypes
        Public Shared ReadOnly UnitOPEBathroomDimensionTypes As New UnitOPEBathroomDimensionTypes
        Public Shared ReadOnly UnitOPEToiletDimensionTypes As New UnitOPEToiletDimensionTypes
        Public Shared ReadOnly UnitOPESpecialBedroomAreaTypes As New UnitOPESpecialBedroomAreaTypes
        Public Shared ReadOnly UnitOPCDifferenceLevelTypes As New UnitOPCDifferenceLevelTypes
        Public Shared ReadOnly UnitOPCPassageAntiFallHandrailTypes As New UnitOPCPassageAntiFallHandrailTypes
        Public Shared ReadOnly UnitOPCStairsSlopeTypes As New UnitOPCStairsSlopeTypes
        Public Shared ReadOnly UnitOPCStairsRiserTypes As New UnitOPCStairsRiserTypes
        Public Shared ReadOnly UnitOPCStairsFormTypes As New UnitOPCStairsFormTypes
        Public Shared ReadOnly UnitOPCStairsUpDownAuxiliaryHandrailTypes As New UnitOPCStairsUpDownAuxiliaryHandrailTypes
        Public Shared ReadOnly UnitOPCStairsAntiFallHandrailTypes As New UnitOPCStairsAntiFallHandrailTypes
        Public Shared ReadOnly UnitOPCElevatorUseTypes As New UnitOPCElevatorUseTypes
        Public Shared ReadOnly UnitOPCElevatorSpecTypes As New UnitOPCElevatorSpecTypes
        Public Shared ReadOnly UnitOPCElevatorDifferenceLevelTypes As New UnitOPCElevatorDifferenceLevelTypes
        Public Shared ReadOnly UnitOPCPassageWidthTypes As New UnitOPCPassageWidthTypes
        Public Shared ReadOnly LongTermForGovernmentTypes As New LongTermForGovernmentTypes
#End Region ' Property Definitions

#Region "Method Definitions"

        ' 定数データクラスコンストラクタ
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Touches each listed field so that all shared initializers have run by the time Load
        ''' returns. Call it early, for example at startup, to pay the construction cost up front.
        ''' The first field read triggers initialization of the whole class, so the order of the
        ''' reads here does not decide construction order; declaration order does. Fields not read
        ''' here are built anyway in that same initialization.
        ''' </summary>
        Public Shared Sub Load()
            ' This holds each field's value only so the read is a statement. The value is never
            ' used, and each assignment just overwrites the previous one.
            Dim wk As Object = Nothing
            wk = Prefectures
            wk = EnergySavingRegionTypes
            wk = EnergySavingRegions
            wk = AssessItemTypes
            wk = DisplayItemTypes
            wk = BuildingStructureGroundSurveyMethodTypes
            wk = BuildingStructureGroundImproveMethodTypes
            wk = BuildingDeteriorationWoodenPillarTypes
            wk = PrefectureTypes

            ' Reads of the per-unit fire, air, thermal and private-area accessibility collections.
            ' They follow the declaration list but add no order of their own.
            wk = UnitFireSensorAlarmTypes
            wk = UnitFireSensorLocationTypes
            wk = UnitFireAlarmLocationTypes
            wk = UnitFireAlarmSpecTypes
            wk = UnitFireSensorAlarmOtherTypes
            wk = UnitFireSensorLocationOtherTypes
            wk = UnitFireSafetySmokeTypes
            wk = UnitFireSafetyShapeTypes
            wk = UnitFireSafetyFirePreventionSpecTypes
            wk = UnitFireEscapeEvacuationToolTypes
            wk = UnitFireRankFireResistanceHourTypes
            wk = UnitAirFormaldehydeInteriorMaterialTypes
            wk = UnitAirFormaldehydeLivingRankTypes
            wk = UnitAirFormaldehydeRoofRankTypes
            wk = UnitAirVentilationTypes
            wk = UnitAirVentilationCountermeasureTypes
            wk = UnitThermalHeatLossCoefTypes
            wk = UnitThermalAnnualHeatCoolLoadTypes
            wk = UnitThermalHeatThroughRatioBodyTypes
            wk = UnitThermalHeatThroughRatioOpeningTypes
            wk = UnitThermalHeatThroughRatioSolarradiationTypes
            wk = UnitThermalVapourBarrierTypes
            wk = UnitThermalAeratedZoneTypes
            wk = UnitThermalHeatBridgeTypes
            wk = UnitOPERoomArrangementTypes
            wk = UnitOPELevelLifespaceTypes
            wk = UnitOPEStairsSlopeTypes
            wk = UnitOPEStairsRiserTypes
            wk = UnitOPEStairsFormTypes
            wk = UnitOPEStairsAntiSlipTypes
            wk = UnitOPEStairsNosingTypes
            wk = UnitOPEHandrailSetupTypes
            wk = UnitOPEPassageWidthTypes
            wk = UnitOPEDoorwayWidthTypes
            wk = UnitOPEBathroomDimensionTypes
            wk = UnitOPEToiletDimensionTypes
            wk = UnitOPESpecialBedroomAreaTypes

            ' Reads of the common-area collections. Here UnitOPCPassageWidthTypes is read third,
            ' although it is declared last. This is harmless, since construction follows
            ' declaration order.
            wk = UnitOPCDifferenceLevelTypes
            wk = UnitOPCPassageAntiFallHandrailTypes
            wk = UnitOPCPassageWidthTypes
            wk = UnitOPCStairsSlopeTypes
            wk = UnitOPCStairsRiserTypes
            wk = UnitOPCStairsFormTypes
            wk = UnitOPCStairsUpDownAuxiliaryHandrailTypes
            wk = UnitOPCStairsAntiFallHandrailTypes
            wk = UnitOPCElevatorUseTypes
            wk = UnitOPCElevatorSpecTypes
            wk = UnitOPCElevatorDifferenceLevelTypes


        End Sub

#End Region ' Method Definitions

#Region "Operator Definitions"
#End Region ' Operator Definitions

#Region "Function Definitions"
#End Region ' Function Definitions

#Region "Shared Function Definitions"
#End Region ' Shared Function Definitions

#Region "Event Handler Definitions"
#End Region ' Event Handler Definitions

    End Class

End Namespace
