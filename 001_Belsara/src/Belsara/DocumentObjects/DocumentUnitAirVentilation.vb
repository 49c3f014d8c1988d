' Keeps the ventilation page of a dwelling unit's air-environment data and turns fixed-data
' ventilation choices into storage keys. Beyond the usual setup, the constructor creates a second
' description dictionary and registers it in Descriptions under グループ2, so descriptions for this
' page are kept in a second group. The Convert functions yield DocumentUnitAirVentilationKeys
' values, and the typed accessors pass those keys to the GroupDocumentBase storage.
Imports System.Collections.Generic

Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitAirVentilation : Inherits GroupDocumentBase

#Region "フィールド"
        ''' <summary>
        ''' Created in the constructor, and the same instance is stored in Descriptions, so entries
        ''' added through this field belong to グループ2.
        ''' </summary>
        Private _secondDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
#End Region

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_空気_換気
            ' This has to be created before the Add on the next line, or Nothing would be
            ' registered for グループ2.
            _secondDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            Me.Descriptions.Add(DescriptionGroupKeys.グループ2, _secondDescriptionItems)

        End Sub
#End Region

#Region "メソッド（逆"
        ''' <summary>
        ''' Only the two listed ventilation types have keys, and every other value returns None.
        ''' </summary>
        Public Function ConvertFromUnitAirVentilationTypesKey(ByVal key As Belsara.FixedDataObjects.UnitAirVentilationTypeKeys) As DocumentUnitAirVentilationKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitAirVentilationTypeKeys.機械換気設備
                    Return DocumentUnitAirVentilationKeys.換気対策_機械換気設備
                Case Belsara.FixedDataObjects.UnitAirVentilationTypeKeys.その他
                    Return DocumentUnitAirVentilationKeys.換気対策_その他
                Case Else
                    Return DocumentUnitAirVentilationKeys.None
            End Select
        End Function

        ''' <summary>
        ''' The key depends on both the countermeasure and the room. For example, 換気のできる窓 with 浴室
        ''' gives 局所換気対策_浴室_換気のできる窓_有り. The inner Select Case statements have no Case Else. So a
        ''' listed countermeasure with a room other than 便所, 浴室 or 台所 leaves the outer Select and
        ''' reaches the end of the function. It then returns the default value of
        ''' DocumentUnitAirVentilationKeys instead of going through the outer Case Else.
        ''' </summary>
        Public Function ConvertFromUnitAirVentilationCountermeasureTypesKey(ByVal key As Belsara.FixedDataObjects.UnitAirVentilationCountermeasureTypeKeys, ByVal locationKey As VentilationLocationKeys) As DocumentUnitAirVentilationKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitAirVentilationCountermeasureTypeKeys.機械換気設備
                    Select Case locationKey
                        Case VentilationLocationKeys.便所
                            Return DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_有り
                        Case VentilationLocationKeys.浴室
                            Return DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_有り
                        Case VentilationLocationKeys.台所
                            Return DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_有り
                    End Select

                Case Belsara.FixedDataObjects.UnitAirVentilationCountermeasureTypeKeys.換気のできる窓
                    Select Case locationKey
                        Case VentilationLocationKeys.便所
                            Return DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_有り
                        Case VentilationLocationKeys.浴室
                            Return DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_有り
                        Case VentilationLocationKeys.台所
                            Return DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_有り
                    End Select
                Case Else
                    Return DocumentUnitAirVentilationKeys.None
            End Select
        End Function
#End Region

#Region "ドキュメントアイテムアクセスメソッド"

        ''' <summary>
        ''' These typed wrappers send this group's keys straight to BaseGetValue and the related
        ''' Base methods.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitAirVentilationKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitAirVentilationKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitAirVentilationKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitAirVentilationKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitAirVentilationKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub
#End Region

    End Class

End Namespace
