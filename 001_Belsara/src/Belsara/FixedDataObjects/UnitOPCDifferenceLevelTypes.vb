' Fixed, serializable lookup of route height-difference categories keyed by
' UnitOPCDifferenceLevelTypeKeys, created in the constructor with three entries whose label and
' Note are identical.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitOPCDifferenceLevelTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitOPCDifferenceLevelTypes, UnitOPCDifferenceLevelTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitOPCDifferenceLevelTypes, UnitOPCDifferenceLevelTypeKeys) = Nothing
            item = Me.Add(UnitOPCDifferenceLevelTypeKeys.経路上の高低差なし, "経路上の高低差なし")
            item.Note = "経路上の高低差なし"
            ' The two height-difference entries differ in whether handrail criteria are met along
            ' with slope and step criteria, giving separate keys for each level of compliance.
            item = Me.Add(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手摺の基準に適合, "経路上の高低差あり(勾配・段・手すりの基準に適合)")
            item.Note = "経路上の高低差あり(勾配・段・手すりの基準に適合)"
            item = Me.Add(UnitOPCDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合, "経路上の高低差あり(勾配・段の基準に適合)")
            item.Note = "経路上の高低差あり(勾配・段の基準に適合)"
        End Sub
    End Class
End Namespace
