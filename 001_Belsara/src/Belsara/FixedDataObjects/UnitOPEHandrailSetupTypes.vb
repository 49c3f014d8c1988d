Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEHandrailSetupTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEHandrailSetupTypes, UnitOPEHandrailSetupTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEHandrailSetupTypes, UnitOPEHandrailSetupTypeKeys)
            obj1 = MyBase.Add(UnitOPEHandrailSetupTypeKeys.手摺の設置_等級5_等級4, "階段、便所、浴室、玄関、脱衣室において、それぞれの基準に適合する手摺が設置されている")
            obj1.Note = "階段、便所、浴室、玄関、脱衣室において、それぞれの基準に適合する手摺が設置されている"
            ' Differs from the first entry by marking the entrance and changing room with ※, which
            ' the label explains as including preparation for installation.
            obj1 = MyBase.Add(UnitOPEHandrailSetupTypeKeys.手摺の設置_等級3_等級2, "階段、便所、浴室、玄関※、脱衣室※において、それぞれの基準に適合する手摺が設置されている　※設置準備含む")
            obj1.Note = "階段、便所、浴室、玄関※、脱衣室※において、それぞれの基準に適合する手摺が設置されている　※設置準備含む"
        End Sub

    End Class
End Namespace
