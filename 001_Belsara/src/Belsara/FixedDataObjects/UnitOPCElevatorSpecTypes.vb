' Builds the fixed list of elevator specification choices: two entries keyed by
' UnitOPCElevatorSpecTypeKeys, each with a label and a matching Note.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCElevatorSpecTypes
        Inherits DataFixedKeyCollection(Of UnitOPCElevatorSpecTypes, UnitOPCElevatorSpecTypeKeys)
        Public Sub New()
            With Add(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上, "出入口幅800mm以上")
                .Note = "出入口幅800mm以上"
            End With

            ' The key drops the comma in 1,350 because identifiers cannot hold one.
            With Add(UnitOPCElevatorSpecTypeKeys.かご奥行内法寸法1350mm以上, "かご奥行内法寸法1,350mm以上")
                .Note = "かご奥行内法寸法1,350mm以上"
            End With
        End Sub
    End Class


End Namespace
