' Fixed, serializable lookup of corridor smoke-control categories keyed by
' UnitFireSafetySmokeTypeKeys, populated in the constructor with five entries whose label and Note
' are the same text.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSafetySmokeTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSafetySmokeTypes, UnitFireSafetySmokeTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSafetySmokeTypes, UnitFireSafetySmokeTypeKeys) = Nothing
            item = Me.Add(UnitFireSafetySmokeTypeKeys.開放型廊下, "開放型廊下")
            item.Note = "開放型廊下"
            item = Me.Add(UnitFireSafetySmokeTypeKeys.自然排煙, "自然排煙(令第126条の3第1項各号)")
            item.Note = "自然排煙(令第126条の3第1項各号)"
            ' Mechanical smoke exhaust is split into two keys, general and pressurized, so callers
            ' can tell the methods apart instead of sharing one mechanical entry.
            item = Me.Add(UnitFireSafetySmokeTypeKeys.機械排煙_一般, "機械排煙(一般)")
            item.Note = "機械排煙(一般)"
            item = Me.Add(UnitFireSafetySmokeTypeKeys.機械排煙_加圧式, "機械排煙(加圧式)")
            item.Note = "機械排煙(加圧式)"
            item = Me.Add(UnitFireSafetySmokeTypeKeys.その他, "その他")
            item.Note = "その他"
        End Sub
    End Class
End Namespace
