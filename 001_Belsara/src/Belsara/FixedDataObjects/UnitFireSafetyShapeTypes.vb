' Fixed, serializable lookup of evacuation-layout categories keyed by UnitFireSafetyShapeTypeKeys,
' built in the constructor from three entries.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSafetyShapeTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSafetyShapeTypes, UnitFireSafetyShapeTypeKeys) = Nothing
            ' The shorter key name stands for a label saying two or more directions, and each Note
            ' repeats its label exactly.
            item = Me.Add(UnitFireSafetyShapeTypeKeys.通常の歩行経路による2方向へ避難可, "通常の歩行経路による2以上の方向への避難可")
            item.Note = "通常の歩行経路による2以上の方向への避難可"
            item = Me.Add(UnitFireSafetyShapeTypeKeys.直通階段との間に他住戸なし, "直通階段との間に他の住戸等なし")
            item.Note = "直通階段との間に他の住戸等なし"
            item = Me.Add(UnitFireSafetyShapeTypeKeys.その他, "その他")
            item.Note = "その他"
        End Sub
    End Class
End Namespace
