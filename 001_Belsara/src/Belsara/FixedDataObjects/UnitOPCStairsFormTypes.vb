' Builds the fixed list of stair form choices, four entries keyed by UnitOPCStairsFormTypeKeys,
' each given a Note equal to its label.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCStairsFormTypes
        Inherits DataFixedKeyCollection(Of UnitOPCStairsFormTypes, UnitOPCStairsFormTypeKeys)
        Public Sub New()
            ' The key names only the landing form, but the label also requires no top-step
            ' intrusion and no bottom-step protrusion, the same condition as the last entry.
            With Add(UnitOPCStairsFormTypeKeys.踊り場付き折れ階段, "踊り場付き折れ階段又は直階段の形式、かつ、最上段の食込み及び最下段の突出なし")
                .Note = "踊り場付き折れ階段又は直階段の形式、かつ、最上段の食込み及び最下段の突出なし"
            End With

            With Add(UnitOPCStairsFormTypeKeys.滑り止めなし, "滑り止めなし、又は、滑り止めが踏面と同一面")
                .Note = "滑り止めなし、又は、滑り止めが踏面と同一面"
            End With

            With Add(UnitOPCStairsFormTypeKeys.段鼻の出なし, "段鼻の出なし")
                .Note = "段鼻の出なし"
            End With

            With Add(UnitOPCStairsFormTypeKeys.最上段の食い込み, "最上段の食込み及び最下段の突出なし")
                .Note = "最上段の食込み及び最下段の突出なし"
            End With
        End Sub
    End Class


End Namespace
