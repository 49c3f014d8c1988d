' Holds the detection and alarm page for the unit's own dwelling in the fire section. Four
' conversion functions cover the sensor type, sensor location, alarm location and alarm
' specification. All four return members of one enum, DocumentUnitFireAlarmKeys, whose names fall
' into a 感知_ family and a 警報_ family. The accessors take that same enum. Alongside the usual get,
' set and remove wrappers, this group also offers TryGetValue, which forwards to BaseTryGetValue.
Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitFireSensorAlarm : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_感知警報_自住戸
        End Sub
#End Region

#Region "メソッド(逆)"
        ''' <summary>
        ''' Several stored names differ slightly from the input names. For example, 自動火災報知設備 maps to
        ''' 感知_種類_自動火災報知設備等, with a trailing 等. Any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSensorAlarmTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys) As DocumentUnitFireAlarmKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys.自動火災報知設備
                    Return DocumentUnitFireAlarmKeys.感知_種類_自動火災報知設備等
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys.住宅用防災警報器_ネットワーク
                    Return DocumentUnitFireAlarmKeys.感知_種類_住宅用防災警報器ネットワーク
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys.住宅用防災警報器
                    Return DocumentUnitFireAlarmKeys.感知_種類_住宅用防災警報器
                Case Belsara.FixedDataObjects.UnitFireSensorAlarmTypeKeys.住宅用防災報知設備
                    Return DocumentUnitFireAlarmKeys.感知_種類_住宅用防災報知設備等
                Case Else
                    Return DocumentUnitFireAlarmKeys.None
            End Select
        End Function
        ''' <summary>
        ''' 寝室居室台所階段 maps to 感知_設置場所_寝室居室台所等階段, with 等 inserted before 階段. Any unlisted value
        ''' returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSensorLocationTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys) As DocumentUnitFireAlarmKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys.寝室居室台所階段
                    Return DocumentUnitFireAlarmKeys.感知_設置場所_寝室居室台所等階段
                Case Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys.寝室台所
                    Return DocumentUnitFireAlarmKeys.感知_設置場所_寝室台所等
                Case Belsara.FixedDataObjects.UnitFireSensorLocationTypeKeys.消防法に定める場所
                    Return DocumentUnitFireAlarmKeys.感知_設置場所_消防法に定める場所
                Case Else
                    Return DocumentUnitFireAlarmKeys.None
            End Select
        End Function
        ''' <summary>
        ''' 設置なし has its own key rather than mapping to None. Here None marks only an input the
        ''' function does not list.
        ''' </summary>
        Public Function ConvertFromUnitFireAlarmLocationTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireAlarmLocationTypeKeys) As DocumentUnitFireAlarmKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireAlarmLocationTypeKeys.居室のある各階に設置
                    Return DocumentUnitFireAlarmKeys.警報_設置場所_居室のある各階設置
                Case Belsara.FixedDataObjects.UnitFireAlarmLocationTypeKeys.住戸内に設置
                    Return DocumentUnitFireAlarmKeys.警報_設置場所_住戸内に設置
                Case Belsara.FixedDataObjects.UnitFireAlarmLocationTypeKeys.設置なし
                    Return DocumentUnitFireAlarmKeys.警報_設置場所_設置なし
                Case Else
                    Return DocumentUnitFireAlarmKeys.None
            End Select
        End Function
        ''' <summary>
        ''' 警報音70dB以上 maps to 警報_警報音70dB, dropping 以上. The area-based specs keep their full names,
        ''' and any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireAlarmSpecTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys) As DocumentUnitFireAlarmKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys.警報音70dB以上
                    Return DocumentUnitFireAlarmKeys.警報_警報音70dB
                Case Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys.警報音70dB150m2毎
                    Return DocumentUnitFireAlarmKeys.警報_警報音70dB150m2毎
                Case Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys.警報音85dB350m2毎
                    Return DocumentUnitFireAlarmKeys.警報_警報音85dB350m2毎
                Case Belsara.FixedDataObjects.UnitFireAlarmSpecTypeKeys.その他
                    Return DocumentUnitFireAlarmKeys.警報_その他
                Case Else
                    Return DocumentUnitFireAlarmKeys.None
            End Select
        End Function
#End Region

#Region "ドキュメントアイテムアクセスメソッド"
        ''' <summary>
        ''' These accessors are keyed by DocumentUnitFireAlarmKeys, and each one forwards directly
        ''' to the matching Base method of GroupDocumentBase.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentUnitFireAlarmKeys) As String
            Return Me.BaseGetValue(key)
        End Function
        Public Function GetIntValue(ByVal key As DocumentUnitFireAlarmKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Function GetBoolValue(ByVal key As DocumentUnitFireAlarmKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        ''' <summary>
        ''' Returns the Boolean from BaseTryGetValue and passes value ByRef, so the caller's
        ''' variable is filled by the base method.
        ''' </summary>
        Public Function TryGetValue(ByVal key As DocumentUnitFireAlarmKeys, ByRef value As String) As Boolean
            Return Me.BaseTryGetValue(key, value)
        End Function
        Public Sub SetValue(ByVal key As DocumentUnitFireAlarmKeys, ByVal value As String)
            Me.BaseSetValue(key, value)
        End Sub
        Public Sub RemoveValue(ByVal key As DocumentUnitFireAlarmKeys)
            Me.BaseRemoveValue(key)
        End Sub
#End Region

    End Class

End Namespace
