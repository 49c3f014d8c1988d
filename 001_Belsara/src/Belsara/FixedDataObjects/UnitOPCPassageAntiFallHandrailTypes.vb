' Builds the fixed list of fall-prevention handrail choices for common passages, keyed by
' UnitOPCPassageAntiFallHandrailTypeKeys, with each label repeated as the Note.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPCPassageAntiFallHandrailTypes
        Inherits DataFixedKeyCollection(Of UnitOPCPassageAntiFallHandrailTypes, UnitOPCPassageAntiFallHandrailTypeKeys)
        Public Sub New()
            With Add(UnitOPCPassageAntiFallHandrailTypeKeys.開放なし, "開放なし")
                .Note = "開放なし"
            End With

            ' The short key stands for the full wording; the label and Note carry both the
            ' wall-height and the baluster-spacing conditions.
            With Add(UnitOPCPassageAntiFallHandrailTypeKeys.転落防止手摺設置, "転落防止手摺設置(腰壁等の高さによる基準及び手摺子内法寸法の基準に適合)")
                .Note = "転落防止手摺設置(腰壁等の高さによる基準及び手摺子内法寸法の基準に適合)"
            End With
        End Sub
    End Class

End Namespace
