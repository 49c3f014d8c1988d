Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' Fixed list of stair riser options: the constructor adds each key with its Japanese label,
    ''' and sets the returned item's Note to the same text.
    ''' </summary>
    <Serializable()> _
    Public Class UnitOPCStairsRiserTypes
        Inherits DataFixedKeyCollection(Of UnitOPCStairsRiserTypes, UnitOPCStairsRiserTypeKeys)
        Public Sub New()
            With Add(UnitOPCStairsRiserTypeKeys.蹴込20mm以下蹴込板設置, "蹴込20mm以下、かつ、蹴込板設置")
                .Note = "蹴込20mm以下、かつ、蹴込板設置"
            End With

            ' This entry and the next share the 30 mm limit and differ only in the riser-board
            ' condition.
            With Add(UnitOPCStairsRiserTypeKeys.蹴込30mm以下蹴込板設置, "蹴込30mm以下、かつ、蹴込板設置")
                .Note = "蹴込30mm以下、かつ、蹴込板設置"
            End With

            With Add(UnitOPCStairsRiserTypeKeys.蹴込30mm以下, "蹴込30mm以下")
                .Note = "蹴込30mm以下"
            End With

            ' Records elevator availability rather than a riser depth; the slope list uses the
            ' same key name.
            With Add(UnitOPCStairsRiserTypeKeys.エレベーター利用可能, "エレベーター利用可能")
                .Note = "エレベーター利用可能"
            End With
        End Sub
    End Class


End Namespace
