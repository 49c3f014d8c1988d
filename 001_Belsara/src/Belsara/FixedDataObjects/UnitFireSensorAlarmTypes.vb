' Fixed, serializable lookup of dwelling fire sensor and alarm categories keyed by
' UnitFireSensorAlarmTypeKeys, filled in the constructor with four entries.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSensorAlarmTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSensorAlarmTypes, UnitFireSensorAlarmTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSensorAlarmTypes, UnitFireSensorAlarmTypeKeys) = Nothing
            item = Me.Add(UnitFireSensorAlarmTypeKeys.自動火災報知設備, "自動火災報知設備等")
            item.Note = "自動火災報知設備等"
            item = Me.Add(UnitFireSensorAlarmTypeKeys.住宅用防災警報器, "住宅用防災警報器等")
            item.Note = "住宅用防災警報器等"
            ' Unlike the other entries, the Note here is longer than the label, spelling out that
            ' the alarms are networked while the label keeps a shorter form.
            item = Me.Add(UnitFireSensorAlarmTypeKeys.住宅用防災警報器_ネットワーク, "住宅用防災警報器(ネットワーク化)")
            item.Note = "住宅用防災警報器(ネットワーク化されている)"
            item = Me.Add(UnitFireSensorAlarmTypeKeys.住宅用防災報知設備, "住宅用防災報知設備等")
            item.Note = "住宅用防災報知設備等"
        End Sub
    End Class
End Namespace
