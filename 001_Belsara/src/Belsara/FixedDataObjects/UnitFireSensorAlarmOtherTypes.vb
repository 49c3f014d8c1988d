' Fixed, serializable lookup of supplementary fire alarm system combinations keyed by
' UnitFireSensorAlarmOtherTypeKeys, created in the constructor with four entries whose label and
' Note match.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSensorAlarmOtherTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSensorAlarmOtherTypes, UnitFireSensorAlarmOtherTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSensorAlarmOtherTypes, UnitFireSensorAlarmOtherTypeKeys) = Nothing
            item = Me.Add(UnitFireSensorAlarmOtherTypeKeys.共同住宅用自動火災報知設備又は同等品, "共同住宅用自動火災報知設備又は同等品(自動火災報知設備)")
            item.Note = "共同住宅用自動火災報知設備又は同等品(自動火災報知設備)"
            ' This entry and the next differ only by the automatic-sounding suffix, so the
            ' distinction lives in separate keys rather than in the shared base text.
            item = Me.Add(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備自動鳴動, "住宅用自動火災報知設備＋共同住宅用非常警報設備(自動鳴動)")
            item.Note = "住宅用自動火災報知設備＋共同住宅用非常警報設備(自動鳴動)"
            item = Me.Add(UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備, "住宅用自動火災報知設備＋共同住宅用非常警報設備")
            item.Note = "住宅用自動火災報知設備＋共同住宅用非常警報設備"
            item = Me.Add(UnitFireSensorAlarmOtherTypeKeys.共同住宅用非常警報設備, "共同住宅用非常警報設備")
            item.Note = "共同住宅用非常警報設備"
        End Sub
    End Class
End Namespace
