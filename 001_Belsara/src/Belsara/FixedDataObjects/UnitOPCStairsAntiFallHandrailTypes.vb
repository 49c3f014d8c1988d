' Builds the fixed list of fall-prevention handrail choices for stairs, keyed by
' UnitOPCStairsAntiFallHandrailTypeKeys, with matching labels and Notes.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCStairsAntiFallHandrailTypes
        Inherits DataFixedKeyCollection(Of UnitOPCStairsAntiFallHandrailTypes, UnitOPCStairsAntiFallHandrailTypeKeys)
        Public Sub New()
            With Add(UnitOPCStairsAntiFallHandrailTypeKeys.開放なし, "開放なし")
                .Note = "開放なし"
            End With

            ' Unlike the passage version, this label covers only the wall-height standard and has
            ' no baluster spacing condition.
            With Add(UnitOPCStairsAntiFallHandrailTypeKeys.転落防止手摺設置, "転落防止手摺設置(腰壁等の高さによる基準に適合)")
                .Note = "転落防止手摺設置(腰壁等の高さによる基準に適合)"
            End With
        End Sub
    End Class

End Namespace
