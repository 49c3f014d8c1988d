' Builds the fixed list of passage width choices, keyed by UnitOPCPassageWidthTypeKeys, with each
' Note matching its label.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCPassageWidthTypes
        Inherits DataFixedKeyCollection(Of UnitOPCPassageWidthTypes, UnitOPCPassageWidthTypeKeys)
        Public Sub New()
            With Add(UnitOPCPassageWidthTypeKeys.有効幅員1400mm以上, "有効幅員1,400mm以上")
                .Note = "有効幅員1,400mm以上"
            End With

            ' The key names only the building standard law, while the label and Note give the
            ' exact articles the passage must meet.
            With Add(UnitOPCPassageWidthTypeKeys.建築基準法, "建築基準法施行令第119条及び第126条第1項の基準に適合")
                .Note = "建築基準法施行令第119条及び第126条第1項の基準に適合"
            End With
        End Sub
    End Class


End Namespace
