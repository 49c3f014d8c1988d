Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEStairsAntiSlipTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEStairsAntiSlipTypes, UnitOPEStairsAntiSlipTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEStairsAntiSlipTypes, UnitOPEStairsAntiSlipTypeKeys)
            obj1 = MyBase.Add(UnitOPEStairsAntiSlipTypeKeys.滑り止めなし滑り止めが踏面と同一面, "滑り止めなし、又は、滑り止めが踏面と同一面")
            obj1.Note = "滑り止めなし、又は、滑り止めが踏面と同一面"
            ' Installing a home elevator is offered as an option in its own right, alongside the
            ' case with no raised anti-slip strip.
            obj1 = MyBase.Add(UnitOPEStairsAntiSlipTypeKeys.ホームエレベーター設置, "ホームエレベーター設置")
            obj1.Note = "ホームエレベーター設置"
        End Sub

    End Class
End Namespace
