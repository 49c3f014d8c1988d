' Holds the escape-measures page of a dwelling unit's fire section and maps fixed-data
' evacuation-tool choices to storage keys. The constructor links the group to its document and
' sets the work page key 住戸_火災_脱出対策. The conversion function and the typed accessors share the
' DocumentUnitFireEscapeKeys enum. A chosen tool can therefore be turned into a key and then read
' or written through GroupDocumentBase.
Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitFireEscape : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_脱出対策
        End Sub

#End Region

#Region "メソッド（逆"
        ''' <summary>
        ''' This is a one-to-one mapping of eleven tool kinds. The two balcony kinds gain the 避難器具_
        ''' prefix, so 隣戸に通ずるバルコニー becomes 避難器具_隣戸に通ずるバルコニー. Kinds already named 避難器具_ keep the same
        ''' name. Any unlisted value returns None.
        ''' </summary>
        Public Function ConvertFromUnitFireEscapeEvacuationToolTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys) As DocumentUnitFireEscapeKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.直通階段に通ずるバルコニー
                    Return DocumentUnitFireEscapeKeys.避難器具_直通階段に通ずるバルコニー
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.隣戸に通ずるバルコニー
                    Return DocumentUnitFireEscapeKeys.避難器具_隣戸に通ずるバルコニー
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難ロープ
                    Return DocumentUnitFireEscapeKeys.避難器具_避難ロープ
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難はしご
                    Return DocumentUnitFireEscapeKeys.避難器具_避難はしご
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り台
                    Return DocumentUnitFireEscapeKeys.避難器具_滑り台
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難用タラップ
                    Return DocumentUnitFireEscapeKeys.避難器具_避難用タラップ
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_避難橋
                    Return DocumentUnitFireEscapeKeys.避難器具_避難橋
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_滑り棒
                    Return DocumentUnitFireEscapeKeys.避難器具_滑り棒
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_緩降機
                    Return DocumentUnitFireEscapeKeys.避難器具_緩降機
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_救助袋
                    Return DocumentUnitFireEscapeKeys.避難器具_救助袋
                Case Belsara.FixedDataObjects.UnitFireEscapeEvacuationToolTypeKeys.避難器具_その他
                    Return DocumentUnitFireEscapeKeys.避難器具_その他
                Case Else
                    Return DocumentUnitFireEscapeKeys.None
            End Select
        End Function
#End Region


#Region "ドキュメントアイテムアクセスメソッド"
        ''' <summary>
        ''' These typed wrappers forward this group's keys to the Base methods. GetIntValue and
        ''' GetBoolValue get their typed result from BaseGetIntValue and BaseGetBoolValue.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitFireEscapeKeys) As String
            Return MyBase.BaseGetValue(key)

        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitFireEscapeKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitFireEscapeKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitFireEscapeKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitFireEscapeKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub

#End Region

    End Class

End Namespace
