' Builds the fixed list of stair handrail placements, keyed by
' UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys, with labels repeated as Notes.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCStairsUpDownAuxiliaryHandrailTypes
        Inherits DataFixedKeyCollection(Of UnitOPCStairsUpDownAuxiliaryHandrailTypes, UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys)
        Public Sub New()
            ' Both entries share the 700mm to 900mm handrail height range and differ only in
            ' whether handrails are on both sides or one.
            With Add(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の両側設置, "階段手摺の両側設置(手摺高700mm～900mm)")
                .Note = "階段手摺の両側設置(手摺高700mm～900mm)"
            End With

            With Add(UnitOPCStairsUpDownAuxiliaryHandrailTypeKeys.階段手摺の片側設置, "階段手摺の片側設置(手摺高700mm～900mm)")
                .Note = "階段手摺の片側設置(手摺高700mm～900mm)"
            End With
        End Sub
    End Class


End Namespace
