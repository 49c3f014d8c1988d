' Holds the detection and alarm page about other dwellings (他住戸) in the fire section, with the
' work page key 住戸_火災_感知警報_他住戸. Its two conversion functions map the alarm-equipment type and the
' installation place into DocumentUnitFireAlarmOtherKeys. The typed accessors pass that same enum
' to the GroupDocumentBase storage.
Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitFireSensorAlarmOther : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_感知警報_他住戸
        End Sub
#End Region

#Region "メソッド(逆)"
        ''' <summary>
        ''' The two combined types gain 住宅用 in their stored names. For example, 自動火災報知設備_共同住宅用非常警報設備
        ''' becomes 種類_住宅用自動火災報知設備共同住宅用非常警報設備. Any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSensorAlarmOtherTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSensorAlarmOtherTypeKeys) As DocumentUnitFireAlarmOtherKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmOtherTypeKeys.共同住宅用自動火災報知設備又は同等品
                    Return DocumentUnitFireAlarmOtherKeys.種類_共同住宅用自動火災報知設備又は同等品
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備自動鳴動
                    Return DocumentUnitFireAlarmOtherKeys.種類_住宅用自動火災報知設備共同住宅用非常警報設備自動鳴動
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmOtherTypeKeys.自動火災報知設備_共同住宅用非常警報設備
                    Return DocumentUnitFireAlarmOtherKeys.種類_住宅用自動火災報知設備共同住宅用非常警報設備
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmOtherTypeKeys.共同住宅用非常警報設備
                    Return DocumentUnitFireAlarmOtherKeys.種類_共同住宅用非常警報設備
                Case Else
                    Return DocumentUnitFireAlarmOtherKeys.None
            End Select
        End Function
        ''' <summary>
        ''' Only 当該階及び直下の階 and その他 have keys, and anything else returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSensorLocationOtherTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSensorLocationOtherTypeKeys) As DocumentUnitFireAlarmOtherKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSensorLocationOtherTypeKeys.当該階及び直下の階
                    Return DocumentUnitFireAlarmOtherKeys.設置場所_当該階及び直下の階
                Case Belsara.FixedDataObjects.UnitFireSensorLocationOtherTypeKeys.その他
                    Return DocumentUnitFireAlarmOtherKeys.設置場所_その他
                Case Else
                    Return DocumentUnitFireAlarmOtherKeys.None
            End Select
        End Function
#End Region

#Region "ドキュメントアイテムアクセスメソッド"
        ''' <summary>
        ''' These typed wrappers forward this group's keys to the Base methods of GroupDocumentBase.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitFireAlarmOtherKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitFireAlarmOtherKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitFireAlarmOtherKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitFireAlarmOtherKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitFireAlarmOtherKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub
#End Region

    End Class

End Namespace
