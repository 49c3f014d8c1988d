' Builds fixed lookup sets of dwelling, ventilation, formaldehyde-rank, fire-alarm and
' evacuation-tool choices as subclasses of DataFixedKeyCollection, each keyed by its own enum.
' Each constructor fills its set with the same two-step pattern: MyBase.Add receives an enum key
' and a string, and the item it returns then has its Note assigned. The entries live only in the
' constructor bodies, so a new instance holds one entry per Add call, added in the order written.
' The classes share no state with each other, and none has methods beyond its constructor.
Option Strict On
Option Explicit On
Namespace Belsara.FixedDataObjects
    <Serializable()> _
    Public Class UnitAirVentilationCountermeasureTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitAirVentilationCountermeasureTypes, UnitAirVentilationCountermeasureTypeKeys)
        ''' <summary>
        ''' The same steps appear in every constructor in this file, so a new entry needs both its
        ''' Add line and its Note line, kept together.
        ''' </summary>
        Public Sub New()
            ' The Nothing initial value is replaced by the first Add before any use. Because
            ' objItem is reused, each Note must be set right after its own Add and before the next
            ' Add reassigns the variable.
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitAirVentilationCountermeasureTypes, UnitAirVentilationCountermeasureTypeKeys) = Nothing
            objItem = MyBase.Add(UnitAirVentilationCountermeasureTypeKeys.機械換気設備, "機械換気設備")
            objItem.Note = "機械換気設備"
            objItem = MyBase.Add(UnitAirVentilationCountermeasureTypeKeys.換気のできる窓, "換気のできる窓")
            objItem.Note = "換気のできる窓"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitAirVentilationTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitAirVentilationTypes, UnitAirVentilationTypeKeys)
        ''' <summary>
        ''' This set shares the 機械換気設備 text with UnitAirVentilationCountermeasureTypes, but the two
        ''' use separate key enums, so their keys are not interchangeable.
        ''' </summary>
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitAirVentilationTypes, UnitAirVentilationTypeKeys) = Nothing
            objItem = MyBase.Add(UnitAirVentilationTypeKeys.機械換気設備, "機械換気設備")
            objItem.Note = "機械換気設備"
            objItem = MyBase.Add(UnitAirVentilationTypeKeys.その他, "その他")
            objItem.Note = "その他"
        End Sub
    End Class
    <Serializable()> _
    Public Class ResidentialTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of ResidentialTypes, ResidentialTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of ResidentialTypes, ResidentialTypeKeys) = Nothing
            objItem = MyBase.Add(ResidentialTypeKeys.共同住宅等, "共同住宅等")
            objItem.Note = "共同住宅等"
            objItem = MyBase.Add(ResidentialTypeKeys.長屋, "長屋")
            objItem.Note = "長屋"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitAirFormaldehydeLivingRankTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys) = Nothing
            ' The key names carry both an F-number and a 等級 number, while the texts carry only
            ' star marks. For example, key F4_等級3 is paired with four stars and F2_等級1 with two.
            objItem = MyBase.Add(UnitAirFormaldehydeLivingRankTypeKeys.F4_等級3, "F☆☆☆☆")
            objItem.Note = "F☆☆☆☆"
            objItem = MyBase.Add(UnitAirFormaldehydeLivingRankTypeKeys.F3_等級2, "F☆☆☆")
            objItem.Note = "F☆☆☆"
            objItem = MyBase.Add(UnitAirFormaldehydeLivingRankTypeKeys.F2_等級1, "F☆☆")
            objItem.Note = "F☆☆"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitAirFormaldehydeRoofRankTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys) = Nothing
            ' This set holds two entries, the F4 and F3 ones, while the living-room set above also
            ' has an F2 entry. A list built from this class therefore offers only the two higher
            ' star texts.
            objItem = MyBase.Add(UnitAirFormaldehydeRoofRankTypeKeys.F4_等級3, "F☆☆☆☆")
            objItem.Note = "F☆☆☆☆"
            objItem = MyBase.Add(UnitAirFormaldehydeRoofRankTypeKeys.F3_等級2, "F☆☆☆")
            objItem.Note = "F☆☆☆"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitAirFormaldehydeInteriorMaterialTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys) = Nothing
            ' All three entries use identical Add text and Note, so either value returns the same
            ' string for a given key.
            objItem = MyBase.Add(UnitAirFormaldehydeInteriorMaterialTypeKeys.製材等, "製材等")
            objItem.Note = "製材等"
            objItem = MyBase.Add(UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材, "特定建材")
            objItem.Note = "特定建材"
            objItem = MyBase.Add(UnitAirFormaldehydeInteriorMaterialTypeKeys.その他の建材, "その他の建材")
            objItem.Note = "その他の建材"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitFireAlarmLocationTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitFireAlarmLocationTypes, UnitFireAlarmLocationTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitFireAlarmLocationTypes, UnitFireAlarmLocationTypeKeys) = Nothing
            objItem = MyBase.Add(UnitFireAlarmLocationTypeKeys.居室のある各階に設置, "居室のある各階に設置")
            objItem.Note = "居室のある各階に設置"
            objItem = MyBase.Add(UnitFireAlarmLocationTypeKeys.住戸内に設置, "住戸内に設置")
            objItem.Note = "住戸内に設置"
            ' The key name 設置なし is much shorter than the text given for it. Both the Add text and
            ' the Note carry the full wording, including the parenthesized qualifier.
            objItem = MyBase.Add(UnitFireAlarmLocationTypeKeys.設置なし, "住戸内に設置なし (消防法施行令第21条による自動火災報知設備の場合)")
            objItem.Note = "住戸内に設置なし (消防法施行令第21条による自動火災報知設備の場合)"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitFireAlarmSpecTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitFireAlarmSpecTypes, UnitFireAlarmSpecTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitFireAlarmSpecTypes, UnitFireAlarmSpecTypeKeys) = Nothing
            ' In the first three entries the Note differs from the Add text. Here the Add text
            ' reads 警報音70dB以上を設置 while the Note reads 警報音70dB以上のものを設置. Only the その他 entry uses one
            ' string for both, so code reading Note gets different wording from code reading the
            ' Add text.
            objItem = MyBase.Add(UnitFireAlarmSpecTypeKeys.警報音70dB以上, "警報音70dB以上を設置")
            objItem.Note = "警報音70dB以上のものを設置"
            objItem = MyBase.Add(UnitFireAlarmSpecTypeKeys.警報音70dB150m2毎, "警報音70dB以上、150㎡毎に設置")
            objItem.Note = "警報音70dB以上のものを150㎡毎に設置"
            objItem = MyBase.Add(UnitFireAlarmSpecTypeKeys.警報音85dB350m2毎, "警報音85dB以上、350㎡毎に設置")
            objItem.Note = "警報音85dB以上のものを350㎡毎に設置"
            objItem = MyBase.Add(UnitFireAlarmSpecTypeKeys.その他, "その他")
            objItem.Note = "その他"
        End Sub
    End Class
    <Serializable()> _
    Public Class UnitFireEscapeEvacuationToolTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys)
        Public Sub New()
            Dim objItem As BaseCollections.DataFixedKeyObjectItem(Of UnitFireEscapeEvacuationToolTypes, UnitFireEscapeEvacuationToolTypeKeys) = Nothing

            ' The two balcony entries use the same string for the Add text and the Note. The key
            ' name omits the 直接 that appears in the text.
            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー, "直通階段に直接通ずるバルコニー")
            objItem.Note = "直通階段に直接通ずるバルコニー"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー, "隣戸に通ずるバルコニー")
            objItem.Note = "隣戸に通ずるバルコニー"

            ' From this entry through 救助袋, the Add text keeps the 避難器具 prefix only here. The
            ' following entries replace that prefix with full-width spaces around 〃. Every Note in
            ' this run is the bare device name, e.g. 滑り棒 here.
            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り棒, "避難器具(滑り棒)")
            objItem.Note = "滑り棒"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り台, "　　〃　　(滑り台)")
            objItem.Note = "滑り台"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_緩降機, "　　〃　　(緩降機)")
            objItem.Note = "緩降機"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難用タラップ, "　　〃　　(避難用タラップ)")
            objItem.Note = "避難用タラップ"

            ' Like its neighbours, this entry uses 〃 for 避難器具. Its Note is still
            ' just the device name.
            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難ロープ, "　　〃　　(避難ロープ)")
            objItem.Note = "避難ロープ"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難はしご, "　　〃　　(避難はしご)")
            objItem.Note = "避難はしご"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難橋, "　　〃　　(避難橋)")
            objItem.Note = "避難橋"

            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_救助袋, "　　〃　　(救助袋)")
            objItem.Note = "救助袋"

            ' Although its key carries the 避難器具_ prefix like the device entries, this entry's text
            ' is plain その他 with no 〃 or parentheses, and its Note matches the text.
            objItem = MyBase.Add(UnitFireEscapeEvacuationToolTypeKeys.避難器具_その他, "その他")
            objItem.Note = "その他"

        End Sub
    End Class
End Namespace
