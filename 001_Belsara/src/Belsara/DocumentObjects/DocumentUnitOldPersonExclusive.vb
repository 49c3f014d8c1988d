' Stores the private-area elderly-accessibility section of a dwelling-unit group, with wrappers
' typed by DocumentUnitOldPersonExclusiveKeys over the shared group data store.
Namespace Belsara.DocumentObjects
Public Class DocumentUnitOldPersonExclusive
    Inherits GroupDocumentBase
    ''' <summary>
    ''' Passes the document to the base class and selects the private-area elderly page as the item
    ''' to display.
    ''' </summary>
    Public Sub New(ByVal document As Document)
        MyBase.New(document)
        ' 基本情報
        DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_高齢者_専用
    End Sub

#Region "個別データアクセス"

    ''' <summary>
    ''' データを取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetValue(ByVal key As DocumentUnitOldPersonExclusiveKeys) As String
        ' Every getter forwards directly to the base class, so parsing and the defaults for absent
        ' entries are decided there, not here.
        Return Me.BaseGetValue(key)
    End Function

    ''' <summary>
    ''' データを整数で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetIntValue(ByVal key As DocumentUnitOldPersonExclusiveKeys) As Integer
        Return Me.BaseGetIntValue(key)
    End Function

    ''' <summary>
    ''' データを論理値で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetBoolValue(ByVal key As DocumentUnitOldPersonExclusiveKeys) As Boolean
        Return Me.BaseGetBoolValue(key)
    End Function

    ''' <summary>
    ''' データを設定
    ''' </summary>
    ''' <remarks>
    ''' 該当項目がValue.TypeOf TbsRichTextTextの場合はRich用のデータにする予定　
    ''' ふつうはこのメソッドは使わない
    ''' </remarks>
    Public Overloads Sub SetValue(ByVal key As DocumentUnitOldPersonExclusiveKeys, ByVal value As String)
        ' Writes and removals act on the base entry for the given key, and the getters read that
        ' same entry.
        Me.BaseSetValue(key, value)
    End Sub

    ''' <summary>
    ''' データをクリアする
    ''' </summary>
    Public Overloads Sub RemoveValue(ByVal key As DocumentUnitOldPersonExclusiveKeys)
        Me.BaseRemoveValue(key)
    End Sub
#End Region
End Class
End Namespace
