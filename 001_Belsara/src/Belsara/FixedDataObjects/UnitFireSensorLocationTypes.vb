' Fixed, serializable lookup of dwelling sensor placement categories keyed by
' UnitFireSensorLocationTypeKeys, populated in the constructor with three entries.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSensorLocationTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSensorLocationTypes, UnitFireSensorLocationTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSensorLocationTypes, UnitFireSensorLocationTypeKeys) = Nothing
            ' Each Note adds the grade the placement corresponds to, and grades 4 and 3 share this
            ' single entry.
            item = Me.Add(UnitFireSensorLocationTypeKeys.寝室居室台所階段, "寝室、居室、台所等、階段")
            item.Note = "寝室、居室、台所等、階段(等級4,3)"
            item = Me.Add(UnitFireSensorLocationTypeKeys.寝室台所, "寝室、台所等")
            item.Note = "寝室、台所等(等級2)"
            item = Me.Add(UnitFireSensorLocationTypeKeys.消防法に定める場所, "消防法に定める場所")
            item.Note = "消防法に定める場所(等級1)"
        End Sub
    End Class
End Namespace
