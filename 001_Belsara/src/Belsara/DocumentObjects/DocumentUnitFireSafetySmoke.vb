' Holds the smoke-exhaust data of a dwelling-unit group and translates the fixed smoke-type keys
' into this section's document keys. The constructor binds the section to its document through the
' base class and selects the fire-safety smoke page for display. The typed wrappers pass every
' read and write to the base group store unchanged.
Namespace Belsara.DocumentObjects
Public Class DocumentUnitFireSafetySmoke
    Inherits GroupDocumentBase
    Public Sub New(ByVal document As Document)
        MyBase.New(document)
        ' 基本情報
        DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_火災_排煙形式
    End Sub


    ''' <summary>
    ''' Maps each of the five fixed smoke types one to one onto its 排煙形式 document key. Any other
    ''' value, including a number cast to the enum that has no named member, returns None, so None
    ''' marks a type with no mapping.
    ''' </summary>
    Public Function ConvertFromUnitFireSafetySmokeTypesKey(ByVal key As Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys) As DocumentUnitFireSafetySmokeKeys
        Select Case key
            Case Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys.開放型廊下
                Return DocumentUnitFireSafetySmokeKeys.排煙形式_開放型廊下
            Case Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys.自然排煙
                Return DocumentUnitFireSafetySmokeKeys.排煙形式_自然排煙
            Case Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys.機械排煙_一般
                Return DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_一般
            Case Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys.機械排煙_加圧式
                Return DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_加圧式
            Case Belsara.FixedDataObjects.UnitFireSafetySmokeTypeKeys.その他
                Return DocumentUnitFireSafetySmokeKeys.排煙形式_その他
            Case Else
                Return DocumentUnitFireSafetySmokeKeys.None
        End Select
    End Function


#Region "個別データアクセス"

    ''' <summary>
    ''' データを取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetValue(ByVal key As DocumentUnitFireSafetySmokeKeys) As String
        ' The string, integer and boolean getters all read the same base entry, so text written
        ' through SetValue is what GetIntValue and GetBoolValue convert.
        Return Me.BaseGetValue(key)
    End Function

    ''' <summary>
    ''' データを整数で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetIntValue(ByVal key As DocumentUnitFireSafetySmokeKeys) As Integer
        Return Me.BaseGetIntValue(key)
    End Function

    ''' <summary>
    ''' データを論理値で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetBoolValue(ByVal key As DocumentUnitFireSafetySmokeKeys) As Boolean
        Return Me.BaseGetBoolValue(key)
    End Function

    ''' <summary>
    ''' データを設定
    ''' </summary>
    ''' <remarks>
    ''' 該当項目がValue.TypeOf TbsRichTextTextの場合はRich用のデータにする予定　
    ''' ふつうはこのメソッドは使わない
    ''' </remarks>
    Public Overloads Sub SetValue(ByVal key As DocumentUnitFireSafetySmokeKeys, ByVal value As String)
        ' Writes go to the base store of this section, keyed by DocumentUnitFireSafetySmokeKeys,
        ' so values for other sections are not touched here.
        Me.BaseSetValue(key, value)
    End Sub

    ''' <summary>
    ''' データをクリアする
    ''' </summary>
    Public Overloads Sub RemoveValue(ByVal key As DocumentUnitFireSafetySmokeKeys)
        Me.BaseRemoveValue(key)
    End Sub
#End Region
End Class
End Namespace
