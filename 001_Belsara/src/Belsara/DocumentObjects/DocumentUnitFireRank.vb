' Holds the fire-resistance grade page of a dwelling unit's fire section and maps fixed-data
' resistance-time choices to storage keys. The constructor sets the work page key 住戸_火災_耐火等級. The
' typed accessors read and write values keyed by DocumentUnitFireRankKeys through
' GroupDocumentBase.
Namespace Belsara.DocumentObjects

    Partial Public Class DocumentUnitFireRank : Inherits GroupDocumentBase

#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            Me.DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_耐火等級
        End Sub
#End Region

#Region "メソッド（逆"
        ''' <summary>
        ''' One list of resistance times serves two parts. wallFlag True yields the partition-wall
        ''' (界壁) key and False the partition-floor (界床) key. For example, 耐火時間_45分以上 with wallFlag
        ''' False gives 界床_耐火時間_45分以上. Any unlisted time returns None, whatever the flag.
        ''' </summary>
        Public Function ConvertFromUnitFireRankFireResistanceHourTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys, ByVal wallFlag As Boolean) As DocumentUnitFireRankKeys
            Select Case key
                Case Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上
                    If wallFlag Then
                        Return DocumentUnitFireRankKeys.界壁_耐火時間_60分以上
                    Else
                        Return DocumentUnitFireRankKeys.界床_耐火時間_60分以上
                    End If
                Case Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上
                    If wallFlag Then
                        Return DocumentUnitFireRankKeys.界壁_耐火時間_45分以上
                    Else
                        Return DocumentUnitFireRankKeys.界床_耐火時間_45分以上
                    End If
                Case Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上
                    If wallFlag Then
                        Return DocumentUnitFireRankKeys.界壁_耐火時間_20分以上
                    Else
                        Return DocumentUnitFireRankKeys.界床_耐火時間_20分以上
                    End If
                Case Belsara.FixedDataObjects.UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他
                    If wallFlag Then
                        Return DocumentUnitFireRankKeys.界壁_耐火時間_その他
                    Else
                        Return DocumentUnitFireRankKeys.界床_耐火時間_その他
                    End If
                Case Else
                    Return DocumentUnitFireRankKeys.None
            End Select
        End Function

#End Region

#Region "ドキュメントアイテムアクセスメソッド"
        ''' <summary>
        ''' These typed wrappers forward this group's keys to the Base methods of GroupDocumentBase.
        ''' </summary>
        Public Overloads Function GetValue(ByVal key As DocumentUnitFireRankKeys) As String
            Return MyBase.BaseGetValue(key)
        End Function
        Public Overloads Function GetIntValue(ByVal key As DocumentUnitFireRankKeys) As Integer
            Return Me.BaseGetIntValue(key)
        End Function
        Public Overloads Function GetBoolValue(ByVal key As DocumentUnitFireRankKeys) As Boolean
            Return Me.BaseGetBoolValue(key)
        End Function
        Public Overloads Sub SetValue(ByVal key As DocumentUnitFireRankKeys, ByVal value As String)
            Call MyBase.BaseSetValue(key, value)
        End Sub
        Public Overloads Sub RemoveValue(ByVal key As DocumentUnitFireRankKeys)
            Call MyBase.BaseRemoveValue(key)
        End Sub
#End Region

    End Class

End Namespace
