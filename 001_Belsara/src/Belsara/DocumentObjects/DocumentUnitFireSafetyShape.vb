' Holds the plan-shape page of a dwelling unit's fire-safety section, with the work page key
' 住戸_火災_平面形状. Two conversion functions map two separate fixed-data enums into the single
' DocumentUnitFireSafetyShapeKeys enum: one for the plan shape and one for the fire-prevention
' equipment specification. Both answers are therefore stored in this one group and read through
' the same typed accessors.
Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitFireSafetyShape : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_平面形状
        End Sub
#End Region

#Region "メソッド（逆)"
        ''' <summary>
        ''' Each listed shape gains the 平面形状_ prefix, and any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSafetyShapeTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSafetyShapeTypeKeys) As DocumentUnitFireSafetyShapeKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSafetyShapeTypeKeys.通常の歩行経路による2方向へ避難可
                    Return DocumentUnitFireSafetyShapeKeys.平面形状_通常の歩行経路による2方向へ避難可
                Case Belsara.FixedDataObjects.UnitFireSafetyShapeTypeKeys.直通階段との間に他住戸なし
                    Return DocumentUnitFireSafetyShapeKeys.平面形状_直通階段との間に他住戸なし
                Case Belsara.FixedDataObjects.UnitFireSafetyShapeTypeKeys.その他
                    Return DocumentUnitFireSafetyShapeKeys.平面形状_その他
                Case Else
                    Return DocumentUnitFireSafetyShapeKeys.None
            End Select
        End Function
        ''' <summary>
        ''' Equipment specs are stored under the 防火設備の仕様_ prefix, and the underscore between name
        ''' and time is dropped. For example, 特定防火設備_60分以上 becomes 防火設備の仕様_特定防火設備60分以上. Any unlisted
        ''' value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireSafetyShapeFirePreventionSpecFirePreventionSpecTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSafetyFirePreventionSpecTypeKeys) As DocumentUnitFireSafetyShapeKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireSafetyFirePreventionSpecTypeKeys.特定防火設備_60分以上
                    Return DocumentUnitFireSafetyShapeKeys.防火設備の仕様_特定防火設備60分以上
                Case Belsara.FixedDataObjects.UnitFireSafetyFirePreventionSpecTypeKeys.防火設備_20分以上
                    Return DocumentUnitFireSafetyShapeKeys.防火設備の仕様_防火設備20分以上
                Case Belsara.FixedDataObjects.UnitFireSafetyFirePreventionSpecTypeKeys.その他
                    Return DocumentUnitFireSafetyShapeKeys.防火設備の仕様_その他
                Case Else
                    Return DocumentUnitFireSafetyShapeKeys.None
            End Select
        End Function
#End Region

#Region "ドキュメントアイテムアクセスメソッド"
        ''' <summary>
        ''' These typed wrappers pass this group's keys unchanged to the Base methods of
        ''' GroupDocumentBase.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitFireSafetyShapeKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitFireSafetyShapeKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitFireSafetyShapeKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitFireSafetyShapeKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitFireSafetyShapeKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub
#End Region

    End Class
End Namespace
