' Builds the fixed list of level-difference choices on the route to an elevator, pairing each
' UnitOPCElevatorDifferenceLevelTypeKeys value with a Japanese label. Every new instance holds the
' same four entries, added in this constructor.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCElevatorDifferenceLevelTypes
        Inherits DataFixedKeyCollection(Of UnitOPCElevatorDifferenceLevelTypes, UnitOPCElevatorDifferenceLevelTypeKeys)
        Public Sub New()
            ' Add returns the new entry, and the With block sets its Note to the same text as the
            ' label.
            With Add(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし, "経路上の段差なし")
                .Note = "経路上の段差なし"
            End With

            With Add(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし, "経路上の高低差なし")
                .Note = "経路上の高低差なし"
            End With

            With Add(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手すりの基準に適合, "経路上の高低差あり(勾配・段・手すりの基準に適合)")
                .Note = "経路上の高低差あり(勾配・段・手すりの基準に適合)"
            End With

            With Add(UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合, "経路上の高低差あり(勾配・段の基準に適合)")
                .Note = "経路上の高低差あり(勾配・段の基準に適合)"
            End With
        End Sub
    End Class


End Namespace
