' Builds the fixed list of ways to get from the assessed unit to the floor with the building
' entrance. The two options are by elevator or by a common stair limited to one floor, each keyed
' by UnitOPCElevatorUseTypeKeys.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCElevatorUseTypes
        Inherits DataFixedKeyCollection(Of UnitOPCElevatorUseTypes, UnitOPCElevatorUseTypeKeys)
        Public Sub New()
            With Add(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる, "評価対象住戸から建物出入口のある階までエレベーターを利用し到達できる")
                .Note = "評価対象住戸から建物出入口のある階までエレベーターを利用し到達できる"
            End With

            With Add(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる, "評価対象住戸から建物出入口のある階まで共用階段(１階分の移動に限る)を利用し到達できる")
                .Note = "評価対象住戸から建物出入口のある階まで共用階段(１階分の移動に限る)を利用し到達できる"
            End With
        End Sub
    End Class


End Namespace
